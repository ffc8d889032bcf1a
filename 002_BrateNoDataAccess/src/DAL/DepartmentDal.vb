' Reads and writes department records and their department-instrument links through
' BrateNoDataContext, copying fields between the Department, InstrumentLite and list-item objects
' and the DepartmentEntity and DepartmentInstrumentEntity rows. Each public method opens its own
' context on the stored connection string, runs one query or one SaveChanges, and disposes the
' context, so no tracked state carries over between calls. Writes map fields through
' _TranslateDepartmentDTOToEntity. Reads turn nullable flags into plain Booleans, reading Nothing
' as False.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class DepartmentDal
        ''' <summary>
        ''' Set once by a constructor and passed to every BrateNoDataContext this class creates.
        ''' </summary>
        Private ReadOnly _connectionString As String

#Region "C'tors"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ShouldNotBeCovered)>
        Public Sub New()
            ' The parameterless constructor takes the connection string from the application
            ' settings, while the other constructor lets callers supply their own.
            _connectionString = My.Settings.PrimaryConnectionString

        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ShouldNotBeCovered)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

#End Region

#Region "Private Helper Functions"

        ''' <summary>
        ''' Copies the DTO's fields onto an existing entity, renaming where the two differ, for
        ''' example Name to DepartmentName and NextIncremental to NextAvailableNumber. It does not
        ''' touch DepartmentId or IsActive, so callers must set those themselves.
        ''' </summary>
        Private Sub _TranslateDepartmentDTOToEntity(departmentEntity As DepartmentEntity, department As Department)
            departmentEntity.DateValidatedOnSearch = department.DateValidatedOnSearch
            departmentEntity.DepartmentName = department.Name
            departmentEntity.DepartmentCode = department.Code
            departmentEntity.OfficeName = department.OfficeName
            departmentEntity.ExportToiDoc = department.ExportToiDoc
            departmentEntity.ExportToDALDADEX = department.ExportToDALDADEX
            departmentEntity.ShowValidatedDate = department.ShowValidatedDate
            departmentEntity.ShowValidatedTodayOnSearch = department.ShowValidatedTodayOnSearch
            departmentEntity.ShowOtherValidatedDateOnSearch = department.ShowOtherValidatedDateOnSearch
            departmentEntity.UseAutoNumber = department.UseAutoNumbering
            departmentEntity.UseAutoNumberDirectIndex = department.UseAutoNumberingForDirectIndexing
            departmentEntity.DocumentNumberFormat = department.AutoDocumentNumberingFormat
            departmentEntity.NextAvailableNumber = department.NextIncremental
            departmentEntity.ResetNextAvailableDocumentNumberYearly = department.ResetIncrementalAtStartOfYear
            departmentEntity.DocumentNumberMask = department.ManualDocumentNumberingInputMask
        End Sub

#End Region

#Region "Public Functions"

        Public Sub AddDepartment(department As Department)
            Using ctx = New BrateNoDataContext(_connectionString)
                Dim departmentEntity = New DepartmentEntity
                _TranslateDepartmentDTOToEntity(departmentEntity, department)
                ' New departments always start active, because the DTO has no active flag for the
                ' helper to copy.
                departmentEntity.IsActive = True

                ctx.DepartmentEntities.Add(departmentEntity)
                ctx.SaveChanges()
                ' The generated key is only known after SaveChanges, so it is copied back here and
                ' the caller's department object then carries its new id.
                department.DepartmentId = departmentEntity.DepartmentId
            End Using
        End Sub


        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MultiThreaded)>
        Public Sub AddDepartmentInstrument(departmentId As Long, instrumentId As Long)
            ' CInt narrows both Long ids to Integer. A value outside the Int32 range throws an
            ' OverflowException before any context is opened.
            Dim departmentInstrumentEntity = New DepartmentInstrumentEntity With {.DepartmentId = CInt(departmentId), .InstrumentID = CInt(instrumentId)}
            Using ctx = New BrateNoDataContext(_connectionString)
                ctx.DepartmentInstrumentEntities.Add(departmentInstrumentEntity)
                ctx.SaveChanges()
            End Using
        End Sub

        Public Sub AddDepartmentInstruments(departmentId As Integer, instruments As List(Of InstrumentLite))
            Dim departmentInstrumentEntities As New List(Of DepartmentInstrumentEntity)
            For Each instrumentLite In instruments
                Dim departmentInstrumentEntity = New DepartmentInstrumentEntity With {.DepartmentId = departmentId, .InstrumentID = instrumentLite.InstrumentId}
                departmentInstrumentEntities.Add(departmentInstrumentEntity)
            Next
            ' An empty instrument list builds no entities, so no context is opened and nothing is
            ' saved. Otherwise all links are added together and written in a single SaveChanges.
            If departmentInstrumentEntities.Any() Then
                Using ctx = New BrateNoDataContext(_connectionString)
                    ctx.DepartmentInstrumentEntities.AddRange(departmentInstrumentEntities)
                    ctx.SaveChanges()
                End Using
            End If
        End Sub


        Public Sub DeleteDepartment(departmentId As Integer)

            Using ctx = New BrateNoDataContext(_connectionString)
                ' SingleOrDefault gives Nothing when no row matches and throws when more than one
                ' does. A missing id is therefore a silent no-op rather than an error.
                Dim departmentEntity = (From departmentEntity1 In ctx.DepartmentEntities
                                        Where departmentEntity1.DepartmentId = departmentId Select departmentEntity1).SingleOrDefault

                If departmentEntity IsNot Nothing Then
                    ctx.DepartmentEntities.Remove(departmentEntity)
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

        Public Function DoesDepartmentUseAutoNumberForDirectIndexing(targetDepartmentID As Integer) As Boolean

            Using ctx = New BrateNoDataContext(_connectionString)
                ' Only the nullable flag column is selected. A missing department and a flag
                ' holding Nothing both come back with no value, and the function then returns
                ' False.
                Dim useAutoNumberForDirectIndexing = (From de In ctx.DepartmentEntities
                                                                    Where de.DepartmentId = targetDepartmentID
                                                                    Select de.UseAutoNumberDirectIndex).SingleOrDefault
                Return useAutoNumberForDirectIndexing.HasValue AndAlso useAutoNumberForDirectIndexing.HasValue AndAlso useAutoNumberForDirectIndexing.Value
            End Using
        End Function


        Public Function GetDepartmentsList() As List(Of DepartmentListItem)
            Using ctx = New BrateNoDataContext(_connectionString)
                ' Sorted by name inside the query. Each nullable Boolean flag becomes False when
                ' it has no value, while NextIncremental and ResetIncrementalAtStartOfYear pass
                ' through as stored. ToList runs the query before the Using block disposes the
                ' context.
                Return (From departmentEntity In ctx.DepartmentEntities Order By departmentEntity.DepartmentName
                        Select New DepartmentListItem() With {
                    .Code = departmentEntity.DepartmentCode,
                    .DepartmentId = departmentEntity.DepartmentId,
                    .Format = departmentEntity.DocumentNumberFormat,
                    .ExportToDALDADEX = (departmentEntity.ExportToDALDADEX.HasValue AndAlso departmentEntity.ExportToDALDADEX.Value),
                    .ExportToiDoc = (departmentEntity.ExportToiDoc.HasValue AndAlso departmentEntity.ExportToiDoc.Value),
                    .Name = departmentEntity.DepartmentName,
                    .NextIncremental = departmentEntity.NextAvailableNumber,
                    .ResetIncrementalAtStartOfYear = departmentEntity.ResetNextAvailableDocumentNumberYearly,
                    .UseAutoNumber = (departmentEntity.UseAutoNumber.HasValue AndAlso departmentEntity.UseAutoNumber.Value),
                    .UseAutoNumberForDirectIndexing = ((departmentEntity.UseAutoNumberDirectIndex.HasValue AndAlso
                                                       departmentEntity.UseAutoNumberDirectIndex.Value))
                    }).ToList()
            End Using

        End Function

#End Region

    End Class

End Namespace
