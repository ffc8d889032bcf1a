Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
''' <summary>
''' Reads, adds and deletes event log entries through BrateNoDataContext. Each method builds its own
''' context from the stored connection string and disposes it before returning; the one exception is
''' AddEventLogEntity when the caller passes a context. Lookups find the newest export of a marriage
''' license and pair documents with the users who logged a workflow task. RemoveItemsAfter and
''' WalkEventLogBackToTask rewind a document's log. They clear fields on one anchor entry and delete
''' later Document-type entries. Both take "later" to mean a higher EntryId.
''' </summary>
Public Class EventLogDal
    ''' <summary>
    ''' This connection string is fixed at construction and is used by every context the class opens
    ''' itself.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfigurationUseOfRegEdit)>
    Public Sub New()
        ' The parameterless overload reads the connection string from application settings, while
        ' the other overload lets the caller supply one.
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ConfigurationUseOfRegEdit)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' With outsideContext given, the entity goes into the caller's context, and SaveChanges there
    ''' also writes any other changes that context already tracks; the caller keeps ownership and
    ''' disposal of that context. Without it, a private context is created and disposed here.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WorksWhenICallDALMethodsFromWindowsAppInsteadOfNhibernateContext)>
    Public Sub AddEventLogEntity(eventLogEntity As Entities.EventLogEntity, Optional outsideContext As BrateNoDataContext = Nothing)
        If outsideContext Is Nothing Then
            Using dbContext = New BrateNoDataContext(_connectionString)
                dbContext.EventLogEntities.Add(eventLogEntity)
                dbContext.SaveChanges()
            End Using

        Else
            outsideContext.EventLogEntities.Add(eventLogEntity)
            outsideContext.SaveChanges()
        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WorksWhenICallDALMethodsFromWindowsAppInsteadOfNhibernateContext)>
    Public Sub AddEventLogEntities(entities As List(Of Entities.EventLogEntity))

        Using dbContext = New BrateNoDataContext(_connectionString)
            ' A single SaveChanges writes the whole list together.
            dbContext.EventLogEntities.AddRange(entities)
            dbContext.SaveChanges()
        End Using

    End Sub

    ''' <summary>
    ''' Returns the EventDateTime of the highest-EntryId marriage-license entry for itemId whose
    ''' title contains the phrase anywhere. The result is Nothing when no such entry exists, and
    ''' also when that entry's own EventDateTime is empty.
    ''' </summary>
    Public Function GetLastExportDateForMarriageLicense(itemId As Integer) As DateTime?
        Dim entryDateTime As DateTime?

        Using dbContext = New BrateNoDataContext(_connectionString)
            Dim eventLogEntries = (From eventLogentity In dbContext.EventLogEntities Where
                                  eventLogentity.ItemId = itemId And eventLogentity.ItemType = EventItemTypes.MarriageLicense And
                                  eventLogentity.Title.Contains("License Exported") Order By eventLogentity.EntryId Descending Select eventLogEntity).FirstOrDefault
            If eventLogEntries IsNot Nothing Then
                entryDateTime = eventLogEntries.EventDateTime
            End If

        End Using

        Return entryDateTime
    End Function

    ''' <summary>
    ''' Entries are matched only on WorkflowTaskId and ItemId, with no filter on ItemType.
    ''' </summary>
    Public Function GetEventLogsIndexedByRecordsForDocumentIds(documentIds As List(Of Integer), workflowTaskId As WorkflowTaskKeys) As List(Of Poco.DocumentIndexedBy)
        Dim documentIndexedByList As New List(Of DocumentIndexedBy)

        Using dbContext = New BrateNoDataContext(_connectionString)
            Dim pendingList As New List(Of Integer)
            Dim documentIdCount As Integer = documentIds.Count
            Dim index As Integer = 0
            ' Batches are taken from this copy, so removing them never changes the caller's
            ' documentIds.
            pendingList.AddRange(documentIds)

            ' Ids are sent in batches of at most 1000 so each generated IN list stays bounded;
            ' 2500 ids run three queries of 1000, 1000 and 500. An empty list runs no query and
            ' returns an empty list.
            While index < documentIdCount
                Dim idList = pendingList.Take(1000).ToList
                index += idList.Count
                ' Dropping the ids just taken from the front makes the next Take return the
                ' following batch.
                pendingList.RemoveRange(0, idList.Count)

                ' The inner join drops entries whose user is missing. Ordering by EntryDateTime
                ' holds only within one batch, and a document with several matching entries
                ' appears once per entry.
                Dim docIndexedByResult = (From userEntity In dbContext.UserEntities Join eventLogEntity In (From eventLogentity In dbContext.EventLogEntities Where eventLogentity.WorkflowTaskId = workflowTaskId And (idList.Contains(eventLogentity.ItemId))) On userEntity.UserId Equals eventLogEntity.UserId Order By eventLogEntity.EntryDateTime Descending Select New DocumentIndexedBy With {
                            .DocumentId = eventLogEntity.ItemId,
                            .IndexedByUsername = userEntity.UserName}).ToList
                documentIndexedByList.AddRange(docIndexedByResult)
            End While
        End Using

        Return documentIndexedByList
    End Function

    ''' <summary>
    ''' Deletes every entry for documentId whose title is exactly "Flagged for Removal", of any item
    ''' type. SaveChanges is skipped when nothing matches.
    ''' </summary>
    Public Sub RemoveIDocRemovalLogs(documentId As Integer)
        Using dbContext = New BrateNoDataContext(_connectionString)
            Dim eventLogList =
                (From eventLogEntity In dbContext.EventLogEntities Where eventLogEntity.ItemId = documentId And
                 eventLogEntity.Title = "Flagged for Removal" Select eventLogEntity).ToList
            If eventLogList.Any Then
                dbContext.EventLogEntities.RemoveRange(eventLogList)
                dbContext.SaveChanges()
            End If
        End Using
    End Sub

    Public Sub RemoveItemsAfter(documentId As Integer, lastEventLogId As Integer, workflowTaskAssignedFrom As Integer?)
        Using dbContext = New BrateNoDataContext(_connectionString)
            ' The anchor must match both documentId and lastEventLogId, so an EntryId that belongs
            ' to another item counts as not found.
            Dim eventLogUnderFirstItemTypeOfDocument = (From eventLogEntity In dbContext.EventLogEntities Where eventLogEntity.ItemId = documentId And eventLogEntity.EntryId = lastEventLogId Select eventLogEntity).
                FirstOrDefault

            ' If the anchor entry is not found for this document, nothing is reset or removed.
            If eventLogUnderFirstItemTypeOfDocument IsNot Nothing Then
                ' Only an ItemType 2 anchor is reset, but later ItemType 2 entries are removed
                ' whatever the anchor's type.
                If eventLogUnderFirstItemTypeOfDocument.ItemType = EventItemTypes.Document Then
                    ' workflowTaskAssignedFrom may be Nothing, which leaves WorkflowTaskId empty.
                    ' This save happens before the deletion, so a failure while deleting leaves
                    ' the anchor already reset.
                    eventLogUnderFirstItemTypeOfDocument.EventDateTime = Nothing
                    eventLogUnderFirstItemTypeOfDocument.Workstation = Nothing
                    eventLogUnderFirstItemTypeOfDocument.WorkflowTaskId = workflowTaskAssignedFrom
                    dbContext.SaveChanges()
                End If
                ' The comparison is strict, so the anchor itself survives. With anchor 40 and
                ' Document entries 38, 41 and 45, only 41 and 45 are removed.
                Dim list =
                    (From eventLogEntity In dbContext.EventLogEntities _
                     Where eventLogEntity.ItemId = documentId And eventLogEntity.ItemType = EventItemTypes.Document And eventLogEntity.EntryId > lastEventLogId Select eventLogEntity).ToList
                If list.Any Then
                    dbContext.EventLogEntities.RemoveRange(list)
                    dbContext.SaveChanges()
                End If
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Rows whose WorkflowTaskId is null never match the task comparison. taskId is expected to
    ''' carry a value, because the query reads taskId.Value.
    ''' </summary>
    Public Sub WalkEventLogBackToTask(itemId As Integer, taskId As Integer?)
        Using dbContext = New BrateNoDataContext(_connectionString)
            ' The newest entry for the task is the one rewound to. Entries of other item types are
            ' left untouched.
            Dim logEntryForTask = (From eventLogEntity In dbContext.EventLogEntities Where eventLogEntity.ItemId = itemId And eventLogEntity.ItemType = EventItemTypes.Document And eventLogEntity.WorkflowTaskId.Value = taskId.Value
                                   Order By eventLogEntity.EntryId Descending Select eventLogEntity).FirstOrDefault
            ' When the document has no entry for the task, the log is left unchanged.
            If logEntryForTask IsNot Nothing Then
                logEntryForTask.EventDateTime = Nothing
                logEntryForTask.Details = Nothing
                logEntryForTask.Workstation = Nothing
                dbContext.SaveChanges()

                ' Everything of ItemType 2 logged after the rewound entry is deleted, so the task
                ' can be done again.
                Dim list =
                        (From eventLogEntity In dbContext.EventLogEntities Where eventLogEntity.ItemId = itemId And eventLogEntity.ItemType = EventItemTypes.Document And eventLogEntity.EntryId > logEntryForTask.EntryId Select eventLogEntity).ToList
                If list.Any Then
                    dbContext.EventLogEntities.RemoveRange(list)
                    dbContext.SaveChanges()
                End If

                ' The tracked anchor is cleared and saved again after the deletion, so it ends
                ' with empty EventDateTime, Details and Workstation.
                logEntryForTask.EventDateTime = Nothing
                logEntryForTask.Details = Nothing
                logEntryForTask.Workstation = Nothing
                dbContext.SaveChanges()
            End If

        End Using
    End Sub

End Class
End Namespace
