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
            Return _PendingEntries(ctx, criteria).OrderBy(Function(entry) entry.EntryDateTime).ThenBy(Function(entry) entry.EntryId).
                Select(Function(entry) entry.ItemId).ToList().Distinct().ToList()
        End Using
    End Function

    ''' <summary>
    ''' How many documents wait on the task of this key that the user may work.
    ''' </summary>
    Public Function GetPendingTaskCount(criteria As PendingWorkflowTasksCriteria) As Integer
        Using ctx = New BrateNoDataContext(_connectionString)
            Return _PendingEntries(ctx, criteria).Select(Function(entry) entry.ItemId).Distinct().Count()
        End Using
    End Function

    Private Function _PendingEntries(ctx As BrateNoDataContext, criteria As PendingWorkflowTasksCriteria) As IQueryable(Of Common.Entities.EventLogEntity)
        Dim taskKey = CInt(criteria.TaskKey)
        Dim userId = criteria.UserId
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
    ''' out. Only tasks the user may work and documents of the criteria's departments show; unless
    ''' the user validates their own work, documents they indexed are left out of validation.
    ''' </summary>
    Public Function GetWorflowGridResults(criteria As WorkflowCriteria) As List(Of WorkflowGridResult)
        Using ctx = New BrateNoDataContext(_connectionString)
            Dim userId = criteria.UserId
            Dim departments = If(criteria.DepartmentFilters, New List(Of Integer))
            Dim indexedKey = CInt(WorkflowTaskKeys.Indexed)
            Dim validatedKey = CInt(WorkflowTaskKeys.Validated)
            Dim query = From entry In ctx.EventLogEntities
                        Join task In ctx.WorkflowTaskEntities On entry.WorkflowTaskId Equals task.TaskId
                        Join document In ctx.DocumentEntities On entry.ItemId Equals document.DocumentId
                        Where Not entry.EventDateTime.HasValue AndAlso entry.ItemType = CInt(EventItemTypes.Document) AndAlso
                              ctx.UserWorkflowTaskEntities.Any(Function(userTask) userTask.TaskId = task.TaskId AndAlso userTask.UserId = userId)
                        Select entry, task, document,
                               IndexedById = ctx.EventLogEntities.Where(Function(done) done.ItemId = document.DocumentId AndAlso done.EventDateTime.HasValue AndAlso
                                                                           ctx.WorkflowTaskEntities.Any(Function(doneTask) doneTask.TaskId = done.WorkflowTaskId AndAlso doneTask.TaskKey = indexedKey)).
                                                                     OrderByDescending(Function(done) done.EventDateTime).Select(Function(done) done.UserId).FirstOrDefault(),
                               CreatedById = ctx.EventLogEntities.Where(Function(done) done.ItemId = document.DocumentId AndAlso done.Title = "Created").
                                                                     OrderBy(Function(done) done.EntryId).Select(Function(done) done.UserId).FirstOrDefault()
            If departments.Any() Then
                query = query.Where(Function(row) row.document.DepartmentId.HasValue AndAlso departments.Contains(row.document.DepartmentId.Value))
            End If
            If criteria.WorkflowTaskId.HasValue Then
                Dim taskId = criteria.WorkflowTaskId.Value
                query = query.Where(Function(row) row.task.TaskId = taskId)
            End If
            If Not criteria.ValidateOwnWork Then
                query = query.Where(Function(row) Not (row.task.TaskKey = validatedKey AndAlso row.IndexedById = userId))
            End If

            Return (From row In query
                    Let primary = ctx.DocumentInstrumentEntities.FirstOrDefault(Function(item) item.DocumentId = row.document.DocumentId AndAlso item.IsPrimary)
                    Let checkout = ctx.DocumentCheckoutEntities.FirstOrDefault(Function(item) item.DocumentID = row.document.DocumentId AndAlso Not (item.CheckedIn = True))
                    Order By row.entry.DueDateTime, row.document.DocumentNumber
                    Select New WorkflowGridResult With {
                        .eRecorded = If(row.document.IsERecorded, False),
                        .Task = row.task.TaskName,
                        .TaskName = row.task.TaskName,
                        .TaskKey = row.task.TaskKey,
                        .WorkflowTaskId = row.task.TaskId,
                        .DocID = row.document.DocumentId,
                        .DepartmentId = If(row.document.DepartmentId, 0),
                        .Department = ctx.DepartmentEntities.Where(Function(department) department.DepartmentId = row.document.DepartmentId).Select(Function(department) department.DepartmentName).FirstOrDefault(),
                        .IndexedBy = ctx.UserEntities.Where(Function(user) user.UserId = row.IndexedById).Select(Function(user) user.UserName).FirstOrDefault(),
                        .CreatedBy = ctx.UserEntities.Where(Function(user) user.UserId = row.CreatedById).Select(Function(user) user.UserName).FirstOrDefault(),
                        .Due = If(row.entry.DueDateTime, Date.MinValue),
                        .DocNumber = row.document.DocumentNumber,
                        .Recorded = row.document.DateRecorded,
                        .RecordTime = row.document.DateRecorded,
                        .Pages = If(row.document.Pages, 0),
                        .Book = primary.Book,
                        .Page = primary.Page,
                        .VolCert = primary.VolCert,
                        .Instrument = ctx.InstrumentEntities.Where(Function(instrument) instrument.InstrumentId = primary.InstrumentId).Select(Function(instrument) instrument.Name).FirstOrDefault(),
                        .Returned = row.document.DateReturned,
                        .Validated = row.document.ValidatedDate,
                        .Grantor = ctx.PartyEntities.Where(Function(party) party.DocumentId = row.document.DocumentId AndAlso party.PartyType = CInt(PartyTypes.Grantor)).OrderBy(Function(party) party.SortOrder).Select(Function(party) party.PartyName).FirstOrDefault(),
                        .Grantee = ctx.PartyEntities.Where(Function(party) party.DocumentId = row.document.DocumentId AndAlso party.PartyType = CInt(PartyTypes.Grantee)).OrderBy(Function(party) party.SortOrder).Select(Function(party) party.PartyName).FirstOrDefault(),
                        .Notes = row.document.Notes,
                        .CheckoutUserID = checkout.UserID,
                        .CheckedOut = ctx.UserEntities.Where(Function(user) user.UserId = checkout.UserID).Select(Function(user) user.UserName).FirstOrDefault()}).ToList()
        End Using
    End Function

End Class
End Namespace
