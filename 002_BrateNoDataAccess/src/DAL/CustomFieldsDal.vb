' Reads and writes custom field groups, the custom fields in each group, and the values those
' fields hold on documents, through Entity Framework's BrateNoDataContext. Every public method
' opens its own context from the stored connection string, does one unit of work and disposes it,
' so no tracked state is shared between calls. Inserts copy the generated key back onto the
' caller's object. Updates and deletes look the row up by id and do nothing when it is missing.
' DeleteCustomFieldGroup itself removes only the group row, while DeleteCustomFieldsForGroup
' removes field rows by group id.
Imports System.Collections.Generic
Imports System.Data.Entity
Imports System.Data.Entity.Core.Objects
Imports System.Linq
Imports BrateNo.Common.Entities
Imports BrateNo.common.Poco
Imports BrateNo.DataAccess.Data
Imports MoreLinq
Imports System.Runtime
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Namespace DAL
    Public Class CustomFieldsDal
        ''' <summary>
        ''' Set once by a constructor and passed to every context this class opens.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Trivial)>
        Public Sub New()
            ' The parameterless constructor takes the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Trivial)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Insert)>
        Public Sub AddCustomField(customField As CustomField)
            Using uow As New BrateNoDataContext(_connectionString)
                Dim cfe As New CustomFieldEntity
                cfe.FieldGroupId = customField.FieldGroupId
                cfe.FieldName = customField.FieldName
                cfe.FieldType = customField.FieldType
                cfe.ListValues = customField.ListValues
                cfe.MaxLength = customField.MaxLength
                cfe.SortOrder = customField.SortOrder
                uow.CustomFieldEntities.Add(cfe)
                uow.SaveChanges()
                ' FieldId is read after SaveChanges, which picks up any key the database generated
                ' for the inserted row.
                customField.CustomFieldId = cfe.FieldId
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Insert)>
        Public Sub AddCustomFieldGroup(fieldGroup As CustomFieldGroup)
            Using uow As New BrateNoDataContext(_connectionString)
                Dim fgEntity As New CustomFieldGroupEntity
                fgEntity.GroupName = fieldGroup.GroupName
                fgEntity.TabName = fieldGroup.TabName
                uow.CustomFieldGroupEntities.Add(fgEntity)
                uow.SaveChanges()
                ' Writes the new group id back onto the caller's object, as AddCustomField does
                ' for fields.
                fieldGroup.FieldGroupId = fgEntity.FieldGroupID
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Delete)>
        Public Sub DeleteCustomField(fieldId As Integer)
            Using uow As New BrateNoDataContext(_connectionString)
                ' SingleOrDefault returns Nothing when no row has this id and throws if more than
                ' one does.
                Dim entity = (From entity1 In uow.CustomFieldEntities Where entity1.FieldId = fieldId Select entity1).SingleOrDefault
                ' An unknown id is a silent no-op, and no save is issued.
                If entity IsNot Nothing Then
                    uow.CustomFieldEntities.Remove(entity)
                    uow.SaveChanges()
                End If
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Delete)>
        Public Sub DeleteCustomFieldsForGroup(fieldGroupId As Integer)
            Using uow As New BrateNoDataContext(_connectionString)
                ' The query runs here, so every matching field row is loaded before removal.
                Dim entities = (From entity In uow.CustomFieldEntities Where entity.FieldGroupId = fieldGroupId Select entity).ToList
                ' An empty result skips SaveChanges, so a group without fields causes no database
                ' write.
                If entities IsNot Nothing AndAlso entities.Any Then
                    ' All removals are committed together by the single SaveChanges that follows.
                    uow.CustomFieldEntities.RemoveRange(entities)
                    uow.SaveChanges()
                End If
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Delete)>
        Public Sub DeleteCustomFieldGroup(fieldGroupId As Integer)
            Using uow As New BrateNoDataContext(_connectionString)
                ' Same lookup pattern as DeleteCustomField, applied to group rows.
                Dim entity = (From entity1 In uow.CustomFieldGroupEntities Where entity1.FieldGroupID = fieldGroupId Select entity1).SingleOrDefault
                If entity IsNot Nothing Then
                    uow.CustomFieldGroupEntities.Remove(entity)
                    uow.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Joins value rows to field definitions so the result carries the field's name along with
        ''' its value.
        ''' </summary>
        Public Function GetCustomFieldValue(documentId As Long, fieldId As Integer) As CustomFieldResult
            Using uow As New BrateNoDataContext(_connectionString)
                ' The HasValue test drops value rows with no document before DocumentId.Value is
                ' read. MoreLinq's DistinctBy works on the fetched rows in memory, and all of them
                ' share one field id and so one name. Two stored values for document 5 and field 3
                ' therefore collapse to the first one, and SingleOrDefault returns it, or Nothing
                ' when there are no rows.
                Dim results = (From fv In uow.CustomFieldValueEntities
                               Join cfe In uow.CustomFieldEntities On cfe.FieldId Equals fv.FieldId
                               Where fv.FieldId = fieldId AndAlso (fv.DocumentId.HasValue AndAlso fv.DocumentId.Value = documentId) Select New CustomFieldResult With {.FieldValue = fv.FieldValue, .FieldName = cfe.FieldName, .DocumentId = fv.DocumentId.Value}).DistinctBy(Function(r) r.FieldName).SingleOrDefault
                Return results
            End Using
        End Function

        ''' <summary>
        ''' Looks up the non-blank custom values for many documents in batches of up to 1000 ids.
        ''' For 2500 ids the batches are 1000, 1000 and 500, then index reaches 2500 and the loop
        ''' stops. An empty list runs no query and returns an empty list.
        ''' </summary>
        Public Function GetCustomFieldInformationByDocumentId(ByVal documentIds As List(Of Integer)) As List(Of CustomFieldResult)

            Dim count As Integer = documentIds.Count
            Dim index As Integer = 0

            Dim documentsToCheck As New List(Of Integer)
            Dim customFieldResults As New List(Of CustomFieldResult)

            ' A working copy, so removing processed ids never changes the caller's list.
            documentsToCheck.AddRange(documentIds)

            Using Uow As New BrateNoDataContext(_connectionString)

                ' Added chunking of 1000 for performance to avoid OutOfMemory Exception on large document fetching (213756).   
                While index < count

                    ' Processed ids are removed from the front after each pass, so Take always
                    ' yields the next unprocessed batch.
                    Dim subsetToCheck As List(Of Integer) = documentsToCheck.Take(1000).ToList

                    ' Contains on the batch becomes an id list in the query. Values that are empty
                    ' after trimming are left out, and ordering by document applies only within
                    ' each batch.
                    Dim results = (From customFieldValueEntity In Uow.CustomFieldValueEntities
                                   Join customFieldEntity In Uow.CustomFieldEntities _
                                       On
                                  customFieldEntity.FieldId Equals customFieldValueEntity.FieldId
                                   Where subsetToCheck.Contains(CInt(customFieldValueEntity.DocumentId)) And customFieldValueEntity.FieldValue.Trim <> String.Empty
                                   Order By customFieldValueEntity.DocumentId
                                   Select New CustomFieldResult() With {
                                       .DocumentId = customFieldValueEntity.DocumentId.Value,
                                       .FieldName = customFieldEntity.FieldName,
                                       .FieldValue = customFieldValueEntity.FieldValue
                                       }).ToList

                    ' Results from each batch are appended, so batches come back in the order of
                    ' the input ids.
                    customFieldResults.AddRange(results)

                    ' Advancing by the real batch size lets a final short batch end the loop.
                    index += subsetToCheck.Count
                    documentsToCheck.RemoveRange(0, subsetToCheck.Count)

                End While


            End Using

            ' A document with only blank values, or none at all, adds no rows, so the result may
            ' cover fewer documents than were asked for.
            Return customFieldResults

        End Function

        ''' <summary>
        ''' The returned entities outlive the context that loaded them.
        ''' </summary>
        Public Function GetCustomFieldsForGroup(fieldGroupId As Integer) As List(Of CustomFieldEntity)
            Using uow As New BrateNoDataContext(_connectionString)
                Return (From cf In uow.CustomFieldEntities Where cf.FieldGroupId = fieldGroupId Select cf).ToList()
            End Using
        End Function
        ''' <summary>
        ''' Groups are sorted by name, and each one is then filled with its instruments and fields.
        ''' That costs two more queries per group, so ten groups take twenty-one queries.
        ''' </summary>
        Public Function GetCustomFieldsGroupList() As List(Of CustomFieldGroup)
            Using uow As New BrateNoDataContext(_connectionString)
                Dim results = (From customFieldGroupEntity In uow.CustomFieldGroupEntities
                               Order By customFieldGroupEntity.GroupName
                               Select New CustomFieldGroup() With {
                                    .FieldGroupId = customFieldGroupEntity.FieldGroupID,
                                    .GroupName = customFieldGroupEntity.GroupName,
                                    .TabName = customFieldGroupEntity.TabName
                                   }).ToList

                ' The loop must run inside the Using block because each per-group query needs the
                ' open context.
                For Each fieldGroup In results
                    ' DistinctBy runs in memory after the query and keeps one entry per instrument
                    ' id.
                    fieldGroup.AssociatedInstruments = (From instrumentEntity In uow.InstrumentEntities
                                                        Where instrumentEntity.FieldGroupId = fieldGroup.FieldGroupId
                                                        Select New InstrumentLite() With {
                                                            .InstrumentId = instrumentEntity.InstrumentId,
                                                            .InstrumentName = instrumentEntity.Name
                                                           }).DistinctBy(Function(item) item.InstrumentId).ToList()

                    ' Fields come back in no set order; SortOrder is copied onto them but not
                    ' applied.
                    fieldGroup.Fields = (From fieldEntity In uow.CustomFieldEntities
                                         Where fieldEntity.FieldGroupId = fieldGroup.FieldGroupId
                                         Select New CustomField() With {
                                             .CustomFieldId = fieldEntity.FieldId,
                                             .FieldGroupId = fieldEntity.FieldGroupId,
                                             .FieldName = fieldEntity.FieldName,
                                             .FieldType = fieldEntity.FieldType,
                                             .MaxLength = fieldEntity.MaxLength,
                                             .SortOrder = fieldEntity.SortOrder,
                                             .ListValues = fieldEntity.ListValues
                                         }).ToList()
                Next

                Return results
            End Using
        End Function

        ''' <summary>
        ''' SingleOrDefault returns Nothing when the instrument has no matching group and throws if
        ''' the join yields more than one row.
        ''' </summary>
        Public Function GetCustomFieldGroupEntityForInstrument(ByVal instrumentId As Integer) As CustomFieldGroupEntity

            Using Uow As New BrateNoDataContext(_connectionString)
                Return (From fieldGroupEntity In Uow.CustomFieldGroupEntities
                        Join instrumentEntity In Uow.InstrumentEntities
                            On fieldGroupEntity.FieldGroupID Equals instrumentEntity.FieldGroupId
                        Where instrumentEntity.InstrumentId = instrumentId
                        Select fieldGroupEntity).SingleOrDefault()
            End Using

        End Function

        ''' <summary>
        ''' The ids are ordered by field name, not by SortOrder.
        ''' </summary>
        Public Function GetCustomFieldIDsAssciatedToCustomFieldGroup(ByVal fieldGroupId As Integer) As List(Of Integer)

            Dim customFieldIds As List(Of Integer)

            Using uow As New BrateNoDataContext(_connectionString)

                customFieldIds = (From customFieldEntity In uow.CustomFieldEntities
                                  Where customFieldEntity.FieldGroupId = fieldGroupId
                                  Order By customFieldEntity.FieldName
                                  Select customFieldEntity.FieldId).ToList

            End Using

            Return customFieldIds

        End Function

        ''' <summary>
        ''' Uses the same join as GetCustomFieldGroupEntityForInstrument but returns every match
        ''' instead of requiring a single one.
        ''' </summary>
        Public Function GetCustomFieldsGroupsByInstrument(ByVal instrumentID As Long) As List(Of CustomFieldGroupEntity)

            Using uow As New BrateNoDataContext(_connectionString)

                Return (From cfg In uow.CustomFieldGroupEntities
                        Join i In uow.InstrumentEntities _
                            On cfg.FieldGroupID Equals i.FieldGroupId _
                            Where i.InstrumentId = instrumentID
                            Select cfg).ToList

            End Using

        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Update)>
        Public Sub UpdateCustomField(customField As CustomField)
            Using uow As New BrateNoDataContext(_connectionString)
                Dim cfe = (From entity In uow.CustomFieldEntities Where entity.FieldId = customField.CustomFieldId Select entity).SingleOrDefault
                If cfe IsNot Nothing Then
                    cfe.FieldName = customField.FieldName
                    cfe.FieldType = customField.FieldType
                    cfe.ListValues = customField.ListValues
                    cfe.MaxLength = customField.MaxLength
                    cfe.SortOrder = customField.SortOrder
                    uow.SaveChanges()
                End If
            End Using
        End Sub
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Update)>
        Public Sub UpdateCustomFieldGroup(fieldGroup As CustomFieldGroup)
            Using uow As New BrateNoDataContext(_connectionString)
                Dim fgEntity = (From entity In uow.CustomFieldGroupEntities Where entity.FieldGroupID = fieldGroup.FieldGroupId Select entity).SingleOrDefault
                If fgEntity IsNot Nothing Then
                    fgEntity.GroupName = fieldGroup.GroupName
                    fgEntity.TabName = fieldGroup.TabName
                    uow.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' True as soon as any value row references the field, whether or not that row has a
        ''' document or a non-blank value.
        ''' </summary>
        Public Function IsFieldUsedOnDocument(ByVal customFieldId As Integer) As Boolean

            Using uow As New BrateNoDataContext(_connectionString)

                Dim fieldValues = (From cfve In uow.CustomFieldValueEntities
                                   Where cfve.FieldId = customFieldId
                                   Select cfve.DocumentId).Any()

                Return fieldValues

            End Using

        End Function

        ''' <summary>
        ''' The group with idToIgnore is excluded, so a group being edited does not clash with its
        ''' own tab name. A new group should pass an id that no existing group has.
        ''' </summary>
        Public Function IsTabNameUsed(ByVal tabName As String, ByVal idToIgnore As Integer) As Boolean

            Using uow As New BrateNoDataContext(_connectionString)

                Dim descriptions = (From customFieldGroupEntity In uow.CustomFieldGroupEntities
                                    Where customFieldGroupEntity.TabName = tabName And
                                        customFieldGroupEntity.FieldGroupID <> idToIgnore
                                    Select customFieldGroupEntity.GroupName).ToList()

                ' Any other group with this tab name makes the result true.
                Return descriptions.Count > 0
            End Using

        End Function

        ''' <summary>
        ''' Works like IsTabNameUsed, but compares group names.
        ''' </summary>
        Public Function IsGroupNameUsed(ByVal nameToCheck As String, ByVal fieldGroupIdToIgnore As Integer) As Boolean

            Using uow As New BrateNoDataContext(_connectionString)

                Dim names = (From customFieldGroupEntity In uow.CustomFieldGroupEntities
                             Where customFieldGroupEntity.GroupName = nameToCheck And
                                 customFieldGroupEntity.FieldGroupID <> fieldGroupIdToIgnore
                             Select customFieldGroupEntity.GroupName).ToList()

                ' True when any group other than fieldGroupIdToIgnore already has this name.
                Return names.Count > 0
            End Using

        End Function


    End Class
End Namespace
