Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class WorkflowDal

    ''' <summary>
    ''' Whether the instrument of the document's primary instrument has a workflow schema.
    ''' </summary>
    Public Function DocumentHasSchema(documentId As Integer) As Boolean
        Using ctx = New BrateNoDataContext(_connectionString)
            ' Any becomes a single existence check. A document with no primary instrument link
            ' gives False, and so does one whose instrument's schema id is null, zero or negative.
            Return (From documentInstrument In ctx.DocumentInstrumentEntities
                    Join instrument In ctx.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                    Where documentInstrument.DocumentId = documentId AndAlso documentInstrument.IsPrimary AndAlso
                          instrument.WorkflowSchemaId.HasValue AndAlso instrument.WorkflowSchemaId.Value > 0).Any()
        End Using
    End Function

    ''' <summary>
    ''' The documents waiting on the task of this key that the user may work, oldest entry first,
    ''' leaving out the ones the criteria ignore.
    ''' </summary>
    Public Function GetAvailableDocumentIdsForQueue(criteria As PendingWorkflowTasksCriteria) As List(Of Integer)
        Using ctx = New BrateNoDataContext(_connectionString)
            ' Sorting happens in the database, then ToList fixes that order before Distinct runs
            ' in memory, so each document keeps the place of its oldest pending entry. For
            ' example, entries for documents 7, 3 and 7 at 9:00, 9:05 and 9:10 give [7, 3].
            Return _PendingEntries(ctx, criteria).OrderBy(Function(entry) entry.EntryDateTime).ThenBy(Function(entry) entry.EntryId).
                Select(Function(entry) entry.ItemId).ToList().Distinct().ToList()
        End Using
    End Function

    ''' <summary>
    ''' How many documents wait on the task of this key that the user may work.
    ''' </summary>
    Public Function GetPendingTaskCount(criteria As PendingWorkflowTasksCriteria) As Integer
        Using ctx = New BrateNoDataContext(_connectionString)
            ' Counts documents, not entries, with the same filter as
            ' GetAvailableDocumentIdsForQueue, so for the same criteria it equals the length of
            ' that list.
            Return _PendingEntries(ctx, criteria).Select(Function(entry) entry.ItemId).Distinct().Count()
        End Using
    End Function

    ''' <summary>
    ''' Both queue methods share this filter. An entry is pending while its EventDateTime is empty,
    ''' it must concern a document, its task must have the criteria's key, and the user must have a
    ''' UserWorkflowTask row for that task.
    ''' </summary>
    Private Function _PendingEntries(ctx As BrateNoDataContext, criteria As PendingWorkflowTasksCriteria) As IQueryable(Of Common.Entities.EventLogEntity)
        Dim taskKey = CInt(criteria.TaskKey)
        Dim userId = criteria.UserId
        ' A null ignore list becomes an empty one, so Contains still translates and no document is
        ' left out.
        Dim ignored = If(criteria.DocumentIdsToIgnore, New List(Of Integer))
        Return From entry In ctx.EventLogEntities
               Join task In ctx.WorkflowTaskEntities On entry.WorkflowTaskId Equals task.TaskId
               Where Not entry.EventDateTime.HasValue AndAlso entry.ItemType = CInt(EventItemTypes.Document) AndAlso task.TaskKey = taskKey AndAlso
                     ctx.UserWorkflowTaskEntities.Any(Function(userTask) userTask.TaskId = task.TaskId AndAlso userTask.UserId = userId) AndAlso
                     Not ignored.Contains(entry.ItemId)
               Select entry
    End Function

    ''' <summary>
    ''' The documents waiting on a workflow task, one row per waiting entry: the task and when it
    ''' is due, the document's index fields, who created and indexed it and who has it checked
    ''' out. Only tasks the user may work and documents of the criteria's departments show.
    ''' </summary>
    Public Function GetWorflowGridResults(criteria As WorkflowCriteria) As List(Of WorkflowGridResult)
        Using ctx = New BrateNoDataContext(_connectionString)
            Dim userId = criteria.UserId
            Dim departments = If(criteria.DepartmentFilters, New List(Of Integer))
            ' Joins pending document entries to their task and document, so an entry whose
            ' document row is missing drops out of the grid.
            Dim query = From entry In ctx.EventLogEntities
                        Join task In ctx.WorkflowTaskEntities On entry.WorkflowTaskId Equals task.TaskId
                        Join document In ctx.DocumentEntities On entry.ItemId Equals document.DocumentId
                        Where Not entry.EventDateTime.HasValue AndAlso entry.ItemType = CInt(EventItemTypes.Document) AndAlso
                              ctx.UserWorkflowTaskEntities.Any(Function(userTask) userTask.TaskId = task.TaskId AndAlso userTask.UserId = userId)
                        Select entry, task, document
            ' An empty department filter shows every department; with a filter, documents without
            ' a department are excluded.
            If departments.Any() Then
                query = query.Where(Function(row) row.document.DepartmentId.HasValue AndAlso departments.Contains(row.document.DepartmentId.Value))
            End If
            ' An optional task id narrows the grid to that one task.
            If criteria.WorkflowTaskId.HasValue Then
                Dim taskId = criteria.WorkflowTaskId.Value
                query = query.Where(Function(row) row.task.TaskId = taskId)
            End If
            ' The filtered rows are read once here; the own-work rule and the sort below run in
            ' memory over them.
            Dim rows = query.ToList()
            ' These distinct ids restrict each per-document lookup that follows.
            Dim documentIds = rows.Select(Function(row) row.document.DocumentId).Distinct().ToList()

            ' The lookups are read once for all the documents and joined here.
            Dim users = ctx.UserEntities.ToDictionary(Function(user) user.UserId, Function(user) user.UserName)
            ' Users and departments are read in full, not just the ones the rows use.
            Dim departmentNames = ctx.DepartmentEntities.ToDictionary(Function(department) department.DepartmentId, Function(department) department.DepartmentName)
            ' Grouped in memory so that each document keeps one primary instrument, the first one
            ' returned, even when several are marked primary.
            Dim primaries = (From documentInstrument In ctx.DocumentInstrumentEntities
                             Join instrument In ctx.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                             Where documentIds.Contains(documentInstrument.DocumentId) AndAlso documentInstrument.IsPrimary
                             Select documentInstrument, instrument.Name).ToList().
                             GroupBy(Function(item) item.documentInstrument.DocumentId).ToDictionary(Function(group) group.Key, Function(group) group.First())
            ' Ordered by SortOrder, so the grantor and grantee picked later are the lowest-sorted
            ' party of each type.
            Dim parties = ctx.PartyEntities.Where(Function(party) documentIds.Contains(party.DocumentId)).OrderBy(Function(party) party.SortOrder).ToList()
            ' A checkout counts as open unless CheckedIn is True, so a null CheckedIn is still
            ' open.
            Dim checkouts = ctx.DocumentCheckoutEntities.Where(Function(item) documentIds.Contains(item.DocumentID.Value) AndAlso Not (item.CheckedIn = True)).ToList()
            ' Completed entries (EventDateTime set) with their task key, used to find who last
            ' indexed each document.
            Dim doneEntries = (From done In ctx.EventLogEntities
                               Join doneTask In ctx.WorkflowTaskEntities On done.WorkflowTaskId Equals doneTask.TaskId
                               Where documentIds.Contains(done.ItemId) AndAlso done.EventDateTime.HasValue
                               Select done, doneTask.TaskKey).ToList()
            ' Entries titled exactly "Created"; the earliest of them by EntryId names the creator.
            Dim createdEntries = ctx.EventLogEntities.Where(Function(done) documentIds.Contains(done.ItemId) AndAlso done.Title = "Created").ToList()

            Dim results As New List(Of WorkflowGridResult)
            ' Sorted by due date, then document number; entries with no due date sort first.
            For Each row In rows.OrderBy(Function(item) item.entry.DueDateTime).ThenBy(Function(item) item.document.DocumentNumber)
                Dim documentId = row.document.DocumentId
                ' The user of the most recent completed Indexed entry, or Nothing when the
                ' document was never indexed. Comparing Nothing to userId is not True, so such a
                ' document is never skipped by the own-work rule.
                Dim indexedById = doneEntries.Where(Function(done) done.done.ItemId = documentId AndAlso done.TaskKey = CInt(WorkflowTaskKeys.Indexed)).
                    OrderByDescending(Function(done) done.done.EventDateTime).Select(Function(done) done.done.UserId).FirstOrDefault()
                ' Unless users validate their own work, a document they indexed is not theirs to validate.
                If Not criteria.ValidateOwnWork AndAlso row.task.TaskKey = CInt(WorkflowTaskKeys.Validated) AndAlso indexedById = userId Then Continue For
                Dim createdById = createdEntries.Where(Function(done) done.ItemId = documentId).OrderBy(Function(done) done.EntryId).Select(Function(done) done.UserId).FirstOrDefault()
                ' Nothing when the document has no primary instrument, which makes Book, Page,
                ' VolCert and Instrument Nothing through the ?. reads.
                Dim primary = If(primaries.ContainsKey(documentId), primaries(documentId), Nothing)
                ' When several open checkouts exist, the first one in the list is shown.
                Dim checkout = checkouts.FirstOrDefault(Function(item) item.DocumentID = documentId)
                ' Missing values get defaults: eRecorded False, DepartmentId 0, Due Date.MinValue
                ' and Pages 0, while names whose id is absent from the lookups stay Nothing. Task
                ' and TaskName both carry the task name, and Recorded and RecordTime both carry
                ' DateRecorded.
                results.Add(New WorkflowGridResult With {
                    .eRecorded = If(row.document.IsERecorded, False),
                    .Task = row.task.TaskName,
                    .TaskName = row.task.TaskName,
                    .TaskKey = row.task.TaskKey,
                    .WorkflowTaskId = row.task.TaskId,
                    .DocID = documentId,
                    .DepartmentId = If(row.document.DepartmentId, 0),
                    .Department = If(row.document.DepartmentId.HasValue AndAlso departmentNames.ContainsKey(row.document.DepartmentId.Value), departmentNames(row.document.DepartmentId.Value), Nothing),
                    .IndexedBy = If(indexedById.HasValue AndAlso users.ContainsKey(indexedById.Value), users(indexedById.Value), Nothing),
                    .CreatedBy = If(createdById.HasValue AndAlso users.ContainsKey(createdById.Value), users(createdById.Value), Nothing),
                    .Due = If(row.entry.DueDateTime, Date.MinValue),
                    .DocNumber = row.document.DocumentNumber,
                    .Recorded = row.document.DateRecorded,
                    .RecordTime = row.document.DateRecorded,
                    .Pages = If(row.document.Pages, 0),
                    .Book = primary?.documentInstrument.Book,
                    .Page = primary?.documentInstrument.Page,
                    .VolCert = primary?.documentInstrument.VolCert,
                    .Instrument = primary?.Name,
                    .Returned = row.document.DateReturned,
                    .Validated = row.document.ValidatedDate,
                    .Grantor = parties.Where(Function(party) party.DocumentId = documentId AndAlso party.PartyType = CInt(PartyTypes.Grantor)).Select(Function(party) party.PartyName).FirstOrDefault(),
                    .Grantee = parties.Where(Function(party) party.DocumentId = documentId AndAlso party.PartyType = CInt(PartyTypes.Grantee)).Select(Function(party) party.PartyName).FirstOrDefault(),
                    .Notes = row.document.Notes,
                    .CheckoutUserID = checkout?.UserID,
                    .CheckedOut = If(checkout IsNot Nothing AndAlso checkout.UserID.HasValue AndAlso users.ContainsKey(checkout.UserID.Value), users(checkout.UserID.Value), Nothing)})
            Next
            ' The results hold one row per pending entry, so a document waiting on two tasks
            ' appears twice; rows dropped by the own-work rule are absent.
            Return results
        End Using
    End Function

End Class
End Namespace
