' Runs read-only list queries over the instrument tables. Each method opens its own data context
' from the shared _connectionString, shapes rows into small result objects with LINQ, turns them
' into a list with ToList, and disposes the context before returning. The methods do not call each
' other and need no call order. The returned lists are already loaded, so callers can use them
' after the context is gone.
Imports System.Data.Entity
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class InstrumentDal

        Public Function GetInstrumentFormsForInstrumentType(instrumentTypeId As Integer) As List(Of InstrumentForm)
            Using context = New BrateNoDataContext(_connectionString)
                ' The inner join drops forms whose ReportDefinitionId has no matching report
                ' definition row. The instrumentTypeId argument is matched against InstrumentId.
                Dim instrumentForms = (From instrumentFormEntity In context.InstrumentFormEntities
                                       Join reportDefinitionEntity In context.ReportDefinitionEntities On instrumentFormEntity.ReportDefinitionId Equals reportDefinitionEntity.ReportDefinitionId
                                       Where instrumentFormEntity.InstrumentId = instrumentTypeId
                                       Select New InstrumentForm() With {.InstrumentId = instrumentFormEntity.InstrumentId, .ReportDefinitionId = instrumentFormEntity.ReportDefinitionId, .ReportyType = reportDefinitionEntity.ReportType}).ToList

                Return instrumentForms
            End Using
        End Function

        Public Function GetInstrumentGroupComboBoxItems() As List(Of StandardComboBoxItem)
            Using context = New BrateNoDataContext(_connectionString)
                ' Sorting by name happens in the database. Value holds the group id, so the caller
                ' reads the id of the selected item from it.
                Dim instrumentGroupComboBoxItems = (From instrumentGroup In context.InstrumentGroupEntities.OrderBy(Function(groupEntity) groupEntity.Name)
                                                    Select New StandardComboBoxItem() With {.DisplayText = instrumentGroup.Name, .Value = instrumentGroup.InstrumentGroupId}).ToList

                Return instrumentGroupComboBoxItems
            End Using
        End Function

        Public Function GetInstrumentsForERecording() As List(Of ERecordingListInstrument)
            Using context = New BrateNoDataContext(_connectionString)
                ' ERecord is nullable, so rows with a null flag are left out along with those set
                ' to False. Only instruments explicitly set to True are listed, ordered by name.
                Dim eRecList = (From instrumentEntity In context.InstrumentEntities.Where(Function(instEntity) instEntity.ERecord IsNot Nothing AndAlso instEntity.ERecord = True).OrderBy(Function(i) i.Name)
                                Select New ERecordingListInstrument() With {.InstrumentId = instrumentEntity.InstrumentId, .InstrumentName = instrumentEntity.Name}).ToList

                Return eRecList
            End Using
        End Function

        Public Function GetInstrumentIDsAssciatedToBookType(bookTypeID As Integer) As List(Of Integer)
            Using context = New BrateNoDataContext(_connectionString)
                ' The ids come back ordered by instrument name, not by id. The result is empty
                ' when no instrument has this book type.
                Dim eRecList = (From instrumentEntity In context.InstrumentEntities.Where(Function(instEntity) instEntity.BookTypeId = bookTypeID).OrderBy(Function(i) i.Name)
                                Select instrumentEntity.InstrumentId).ToList

                Return eRecList
            End Using
        End Function

        Public Function GetInstrumentIDsAssciatedToCustomFieldGroup(fieldGroupId As Integer) As List(Of Integer)
            Using context = New BrateNoDataContext(_connectionString)
                ' Ordered by instrument name like the book type query. The result is empty when no
                ' instrument uses the field group.
                Dim instrumentIdList = (From instrumentEntity In context.InstrumentEntities.Where(Function(instEntity) instEntity.FieldGroupId = fieldGroupId).OrderBy(Function(i) i.Name)
                                        Select instrumentEntity.InstrumentId).ToList

                Return instrumentIdList
            End Using
        End Function

        Public Function GetInstrumentIdsForDepartments(departmentIds As List(Of Integer)) As List(Of Integer)
            Using context As New BrateNoDataContext(_connectionString)
                ' Contains on the id list is turned into an IN test in the query, so an empty
                ' departmentIds gives an empty result. Links with a null InstrumentID are
                ' excluded. With no Distinct, an instrument linked to two listed departments
                ' appears twice.
                Dim instrumentIDs = (From deptInstrumentEntity In context.DepartmentInstrumentEntities
                                     Where departmentIds.Contains(deptInstrumentEntity.DepartmentId.Value) And deptInstrumentEntity.InstrumentID.HasValue).Select(Function(deptInstrumentEntity) deptInstrumentEntity.InstrumentID.Value).ToList
                Return instrumentIDs

            End Using

        End Function

        Public Function GetInstrumentsForDocumentAPI() As List(Of APIInstrument)

            Using context = New BrateNoDataContext(_connectionString)
                Dim apiInstruments = (From instrumentEntity In context.InstrumentEntities.OrderBy(Function(i) i.Code)
                                      Select New APIInstrument() With {.Name = instrumentEntity.Name, .Code = instrumentEntity.Code}).ToList

                ' This second pass runs in memory and turns a null or whitespace-only code into an
                ' empty string. For example, a code of "  " becomes "", while a code of "DEED" is
                ' kept as is.
                Return apiInstruments.Select(Function(item) New APIInstrument() With {.Name = item.Name, .Code = If(Not String.IsNullOrWhiteSpace(item.Code), item.Code, String.Empty)}).ToList

            End Using

        End Function

    End Class
End Namespace
