' Data access for a document workflow: schemas made of ordered tasks, per-task option values, user
' task access, auto-index field data, and an event log in which an entry with no EventDateTime
' marks a document's pending task. Each data method opens its own short-lived BrateNoDataContext
' from the connection string fixed at construction, except that WorkflowTaskComplete can instead
' work inside a context supplied by the caller. Completing a task writes a finished log entry and
' queues an open entry for the next task in the schema of the document's primary instrument.
' GetDocumentCurrentState reads that open entry back, and DeletePendingEventLogs removes it.
' Schema deletion and self-managed task completion run inside database transactions so that a
' failure part way through leaves no partial writes.
Imports System.ComponentModel
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data
Imports MoreLinq
Imports BrateNo.Common.Entities
Imports System.Data.Entity

Namespace DAL
Partial Public Class WorkflowDal

    ''' <summary>
    ''' Set once by a constructor and used by every method to open a fresh context, so one instance
    ''' holds no database state between calls.
    ''' </summary>
    Private ReadOnly _connectionString As String

    ''' <summary>
    ''' Reads the primary connection string from application settings.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PropertyAccess)>
    Public Sub New()
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PropertyAccess)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' Removes the document's open event log entry, the one with no EventDateTime, which marks its
    ''' pending workflow task.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.WarrantedAnalysis)>
    Public Sub DeletePendingEventLogs(documentId As Integer)

        Using ctx = New BrateNoDataContext(_connectionString)
            ' SingleOrDefault gives Nothing when no open entry exists, so nothing is deleted, and
            ' it throws if the document has more than one open entry. The filter matches on ItemId
            ' alone, without checking ItemType.
            Dim workflowEventLog = (From entry In ctx.EventLogEntities.
                                                        Where(Function(entry) (Not entry.EventDateTime.HasValue) AndAlso entry.ItemId = documentId).
                                                        Select(Function(eventLogEntity) eventLogEntity)).SingleOrDefault()
            If workflowEventLog IsNot Nothing Then
                ctx.EventLogEntities.Remove(workflowEventLog)
                ctx.SaveChanges()
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Deletes a schema's field rows, then its task rows, then the schema row. It returns True on
    ''' success and False on any exception rather than throwing.
    ''' </summary>
    Public Function DeleteSchema(schemaId As Integer) As Boolean

        Using ctx = New BrateNoDataContext(_connectionString)
            ' Every SaveChanges below runs inside this one transaction, so a failure at any step
            ' undoes the earlier deletes as well.
            Using dbContextTransaction = ctx.Database.BeginTransaction()
                Try


                    Dim workflowSchemaFieldEntities = (From wsf In ctx.WorkflowSchemaFieldEntities.Where(Function(wsf) wsf.SchemaId = schemaId) Select wsf).ToList()
                    ' Each step is skipped when there is nothing to remove, so a schema with no
                    ' fields or tasks, or an unknown id, still commits and returns True.
                    If workflowSchemaFieldEntities.Any() Then
                        ctx.WorkflowSchemaFieldEntities.RemoveRange(workflowSchemaFieldEntities)
                        ctx.SaveChanges()
                    End If
                    Dim workflowSchemaTaskEntities = (From wst In ctx.WorkflowSchemaTaskEntities.Where(Function(wst) wst.SchemaId = schemaId) Select wst).ToList()
                    If workflowSchemaTaskEntities.Any() Then
                        ctx.WorkflowSchemaTaskEntities.RemoveRange(workflowSchemaTaskEntities)
                        ctx.SaveChanges()
                    End If
                    Dim workflowSchemaEntity = (From ws In ctx.WorkflowSchemaEntities.
                                                        Where(Function(ws) ws.SchemaId = schemaId).
                                                        Select(Function(ws) ws)).SingleOrDefault()
                    If workflowSchemaEntity IsNot Nothing Then
                        ctx.WorkflowSchemaEntities.Remove(workflowSchemaEntity)
                        ctx.SaveChanges()
                    End If

                    dbContextTransaction.Commit()
                    Return True
                Catch ex As Exception
                    ' The exception is swallowed here. Callers learn only of failure through the
                    ' False result.
                    dbContextTransaction.Rollback()
                    Return False
                End Try
            End Using
        End Using

    End Function

    ''' <summary>
    ''' True when at least one instrument is assigned to this workflow schema.
    ''' </summary>
    Public Function HasExistingInstruments(schemaId As Integer) As Boolean

        Using ctx = New BrateNoDataContext(_connectionString)
            Dim instruments = (From ins In ctx.InstrumentEntities.
                                                        Where(Function(ins) ins.WorkflowSchemaId.HasValue AndAlso ins.WorkflowSchemaId = schemaId))
            ' Any runs as a database query while the context is still open. The query is composed
            ' but not executed until this line.
            Return instruments.Any()
        End Using

    End Function

    ''' <summary>
    ''' Loads a document's auto-index field entries, each paired with the workflow field whose
    ''' FieldKey equals the entry's FieldName. It then fills in each entry's locations, prompts and
    ''' prompt details.
    ''' </summary>
    Public Function GetAutoIndexObjects(documentId As Integer) As List(Of AutoIndexObject)

        Using ctx = New BrateNoDataContext(_connectionString)
            ' The inner join drops entries that have no matching workflow field. It also yields
            ' one object per match, so an entry matching two fields appears twice.
            Dim autoIndexObjectList = (From aife In ctx.AutoIndexFieldEntryEntities
                                       Join wf In ctx.WorkflowFieldEntities On aife.FieldName Equals wf.FieldKey
                                       Where aife.DocumentID = documentId
                                       Select New AutoIndexObject() With {
                                                                        .AutoIndexFieldEntry = aife,
                                                                        .ControlName = wf.ControlName,
                                                                        .ParentControl = wf.ParentControl,
                                                                        .FieldName = wf.FieldName,
                                                                        .IsContainer = wf.IsContainer
                                                                        }).ToList()

            'get locations
            For Each autoIndexObj In autoIndexObjectList
                ' Related rows are loaded with separate queries per entry rather than in the join.
                ' The loop must run before the context is disposed.
                autoIndexObj.AutoIndexFieldEntry.Locations = (From l In ctx.AutoIndexEntryLocationEntities
                                                              Where l.FieldEntryId = autoIndexObj.AutoIndexFieldEntry.FieldEntryID).ToList()

                'get prompts and prompt types
                autoIndexObj.AutoIndexFieldEntry.AutoIndexPrompts = (From p In ctx.AutoIndexPromptEntities
                                                                     Where p.FieldEntryID.HasValue AndAlso p.FieldEntryID.Value = autoIndexObj.AutoIndexFieldEntry.FieldEntryID).ToList()
                ' For each prompt, the prompt type is attached by PromptTypeID, and the owning
                ' field entry is loaded again by its id.
                For Each prompt In autoIndexObj.AutoIndexFieldEntry.AutoIndexPrompts
                    prompt.AutoIndexPromptTypeEntity = (From t In ctx.AutoIndexPromptTypeEntities
                                                        Where t.PromptTypeID = prompt.PromptTypeID).SingleOrDefault()
                    If prompt.FieldEntryID.HasValue Then
                        prompt.AutoIndexFieldEntryEntity = (From fe In ctx.AutoIndexFieldEntryEntities
                                                            Where fe.FieldEntryID = prompt.FieldEntryID.Value).SingleOrDefault()
                    End If
                Next
            Next

            Return autoIndexObjectList
        End Using

    End Function

    ''' <summary>
    ''' Finds the task behind the document's open event log entry. If there is none, it returns an
    ''' empty state with default TaskId, TaskKey and TaskName.
    ''' </summary>
    Public Function GetDocumentCurrentState(documentId As Integer) As DocumentWorkflowState

        Dim documentWorkflowState As New DocumentWorkflowState
        Using ctx = New BrateNoDataContext(_connectionString)
            ' FirstOrDefault has no ordering, so if a document has several open entries, whichever
            ' row the database returns first decides the state.
            Dim currentTaskEntity = (From workflowTaskEntity In ctx.WorkflowTaskEntities
                                     Join eventLogEntity In ctx.EventLogEntities.
                                              Where(Function(entry) (Not entry.EventDateTime.HasValue) AndAlso entry.ItemId = documentId)
                                              On workflowTaskEntity.TaskId Equals eventLogEntity.WorkflowTaskId
                                     Select workflowTaskEntity).FirstOrDefault()
            If currentTaskEntity IsNot Nothing Then
                documentWorkflowState.TaskId = currentTaskEntity.TaskId
                documentWorkflowState.TaskKey = currentTaskEntity.TaskKey
                documentWorkflowState.TaskName = currentTaskEntity.TaskName
            End If
        End Using
        Return documentWorkflowState

    End Function

    ''' <summary>
    ''' Returns the schema named by the instrument's ERecordingSchemaId, not its WorkflowSchemaId.
    ''' The result is Nothing when the instrument is missing or has no matching schema.
    ''' </summary>
    Public Function GetERecordingWorkflowSchemaEntityByInstrument(instrumentID As Integer) As WorkflowSchemaEntity

        Using ctx = New BrateNoDataContext(_connectionString)
            Dim workflowSchemaEntity = (From ie In ctx.InstrumentEntities
                                        Join wse In ctx.WorkflowSchemaEntities
                                               On ie.ERecordingSchemaId Equals wse.SchemaId
                                        Where ie.InstrumentId = instrumentID
                                        Select wse).SingleOrDefault()
            Return workflowSchemaEntity
        End Using

    End Function

    ''' <summary>
    ''' Builds id and name pairs for a schema drop-down. A WorkflowTaskTypeFilter of 0 means no
    ''' filter. Any other value keeps only schemas that contain at least one task of that type.
    ''' </summary>
    Public Function GetSchemasForDropDown(criteria As WorkflowSchemaCriteria) As List(Of StandardComboBoxItem)

        ' The list is replaced below, so this initial empty list is never the returned value.
        Dim results As New List(Of StandardComboBoxItem)

        Using ctx = New BrateNoDataContext(_connectionString)

            Dim workflowSchemaEntities = From wse In ctx.WorkflowSchemaEntities
                                         Select wse

            'apply filter
            If criteria.WorkflowTaskTypeFilter <> 0 Then
                'get workflow tasks that match the filter.
                Dim _workflowTaskIdFilters = (From wte In ctx.WorkflowTaskEntities
                    Where wte.Type = criteria.WorkflowTaskTypeFilter
                    Select wte.TaskId).ToList()

                'get all schemas that have the filtered tasks.
                Dim _workflowSchemaIdFilters = (From wste In ctx.WorkflowSchemaTaskEntities
                    Where _workflowTaskIdFilters.Contains(wste.TaskId) And wste.SchemaId.HasValue
                    Select wste.SchemaId.Value).Distinct().ToList()

                'only get the filtered schemas
                workflowSchemaEntities = From wse In workflowSchemaEntities
                                         Where _workflowSchemaIdFilters.Contains(wse.SchemaId)
                                         Select wse
            End If
            'sort
            workflowSchemaEntities = From wse In workflowSchemaEntities
                                     Order By wse.SchemaName

            'get results
            Dim tempResults = (From wse In workflowSchemaEntities
                               Select New StandardComboBoxItem() With {
                                   .DisplayText = wse.SchemaName,
                                   .Value = wse.SchemaId})

            'make sure the id is distinct
            results = tempResults.DistinctBy(Function(q) q.Value).ToList()

        End Using

        ' The list is sorted by name, and each SchemaId appears once. DistinctBy runs in memory
        ' after the query executes and keeps the first item for each id, so name order is kept.
        Return results

    End Function

    ''' <summary>
    ''' Looks up one task's value for a named option. The result is an empty string when the task
    ''' has no value for that option.
    ''' </summary>
    Public Function GetTaskOptionValue(optionKey As String, taskId As Integer) As String

        Dim result = String.Empty
        Using ctx = New BrateNoDataContext(_connectionString)
            Dim optionResults = From wtove In ctx.WorkflowTaskOptionValueEntities
                                Join wto In ctx.WorkflowTaskOptionEntities
                                         On wtove.WorkflowTaskOptionId Equals wto.OptionId
                                Where wto.OptionName = optionKey And wtove.WorkflowTaskId = taskId
                                Select wtove.OptionValue

            ' Any and SingleOrDefault each run a query. SingleOrDefault throws if more than one
            ' value row matches the name and task.
            If optionResults.Any() Then
                result = optionResults.SingleOrDefault()
            End If
        End Using
        Return result

    End Function

    ''' <summary>
    ''' Returns the smallest ReportSort among eQueues tasks that have a ReportSort.
    ''' </summary>
    Public Function GetLowestERecordingWorkflowQueuePriority() As Integer

        Using ctx = New BrateNoDataContext(_connectionString)
            ' First throws when no such task exists, so callers need at least one eQueues task
            ' with a ReportSort set.
            Dim results = (From w In ctx.WorkflowTaskEntities
                           Where w.Type = WorkflowTaskTypes.eQueues AndAlso w.ReportSort.HasValue
                           Order By w.ReportSort Select w.ReportSort.Value).First()

            Return results
        End Using

    End Function

    ''' <summary>
    ''' Lists workflow tasks, optionally filtered by type and with excluded task keys removed,
    ''' ordered by SortOrder.
    ''' </summary>
    Public Function GetWorkflowTasks(criteria As WorkflowTaskCriteria) As List(Of WorkflowTask)

        Dim results As New List(Of WorkflowTask)

        Using ctx = New BrateNoDataContext(_connectionString)
            ' A task with no ReportSort gets SortOrder 1000. It sorts after tasks whose ReportSort
            ' is below 1000, for example after a task with ReportSort 5.
            Dim workflowTaskEntities = From wte In ctx.WorkflowTaskEntities
                                       Select New WorkflowTask() With {
                                            .TaskId = wte.TaskId,
                                            .TaskName = wte.TaskName,
                                            .SortOrder = If(wte.ReportSort.HasValue, wte.ReportSort.Value, 1000),
                                            .Group = wte.Group,
                                            .Type = CType(wte.Type, WorkflowTaskTypes),
                                            .TaskKey = CType(wte.TaskKey, WorkflowTaskKeys?),
                                            .WorkflowTaskType = CType(wte.WorkflowTaskTypeId, WorkflowTaskKeys)
                                            }

            ' The filters are composed onto the projected query before it runs, so they are
            ' applied in the database.
            If criteria.TypeFilter.HasValue Then
                workflowTaskEntities = From item In workflowTaskEntities
                                       Where item.Type = criteria.TypeFilter
            End If
            If criteria.ExcludedTaskKeys.Any Then
                workflowTaskEntities = From item In workflowTaskEntities
                                       Where Not criteria.ExcludedTaskKeys.Contains(item.TaskKey)
            End If

            ' The sort happens in memory after ToList, on the computed SortOrder that includes the
            ' 1000 fallback.
            results = workflowTaskEntities.ToList().OrderBy(Function(item) item.SortOrder).ToList()
        End Using

        Return results

    End Function

    ''' <summary>
    ''' Returns FieldKey and minimum confidence for each workflow field that has a minimum
    ''' configured. Fields without one are left out, not returned as 0.
    ''' </summary>
    Public Function GetAutoIndexConfidences() As List(Of AutoIndexConfidence)

        Using ctx = New BrateNoDataContext(_connectionString)
            Return (From fields In ctx.WorkflowFieldEntities
                    Where fields.MinAutoIndexConfidence IsNot Nothing
                    Select New AutoIndexConfidence() With {.FieldKey = fields.FieldKey, .MinAutoIndexConfidence = If(fields.MinAutoIndexConfidence.HasValue, fields.MinAutoIndexConfidence.Value, 0)}).ToList()

        End Using

    End Function

    ''' <summary>
    ''' Inserts or updates a task's value for an option, found by name without regard to case. An
    ''' unknown option name gives optionId 0, and the call then saves nothing and raises no error.
    ''' </summary>
    Public Sub SaveTaskOption(taskID As Integer, optionKey As String, optionValue As String)

        Using ctx = New BrateNoDataContext(_connectionString)
            'get option key id
            Dim optionId = (From wtoe In ctx.WorkflowTaskOptionEntities
                            Where wtoe.OptionName.ToLower() = optionKey.ToLower()
                            Select id = wtoe.OptionId).SingleOrDefault()

            'save task option
            If optionId > 0 Then
                ' SingleOrDefault throws if the task already has more than one value row for this
                ' option.
                Dim wtove = (From w In ctx.WorkflowTaskOptionValueEntities
                             Where w.WorkflowTaskId = taskID And w.WorkflowTaskOptionId = optionId Select w).SingleOrDefault()

                If wtove Is Nothing Then
                    'no previous option values
                    wtove = New WorkflowTaskOptionValueEntity()
                    wtove.OptionValue = optionValue
                    wtove.WorkflowTaskId = taskID
                    wtove.WorkflowTaskOptionId = optionId
                    ctx.WorkflowTaskOptionValueEntities.Add(wtove)
                Else
                    'update existing
                    wtove.OptionValue = optionValue
                End If

                ' One SaveChanges covers both the insert path and the update path.
                ctx.SaveChanges()
            End If

        End Using

    End Sub

    ''' <summary>
    ''' True when a user-task row links this user to this task.
    ''' </summary>
    Public Function UserHasAccess(taskId As Integer, userId As Integer) As Boolean

        Using ctx = New BrateNoDataContext(_connectionString)
            Dim userTaskQuery = From userTasks In ctx.UserWorkflowTaskEntities
                                Where userTasks.TaskId = CInt(taskId) And userTasks.UserId = CInt(userId)

            Return userTaskQuery.Any()
        End Using

    End Function

    ''' <summary>
    ''' Without an outside context, this method opens its own context and transaction. If anything
    ''' fails, the work is rolled back and the exception is passed on to the caller. With an outside context, no
    ''' transaction is opened here: the caller commits, and exceptions propagate.
    ''' </summary>
    Public Function WorkflowTaskComplete(documentId As Integer, taskKey As Integer, userId As Integer, machineName As String,
                                         Optional fromReceipt As Boolean = False, Optional details As String = "",
                                         Optional outsideContext As BrateNoDataContext = Nothing) _
                                    As WorkflowTaskKeys
        'to manage context from outside of this function.

        If outsideContext Is Nothing Then

            ' When it manages its own context, the work is committed only if _WorkflowTaskComplete
            ' returns normally.
            Using ctx = New BrateNoDataContext(_connectionString)
                Using dbContextTransaction = ctx.Database.BeginTransaction()
                    Try

                        Dim _taskKey = _WorkflowTaskComplete(documentId, taskKey, fromReceipt, details, userId, machineName, ctx)
                        dbContextTransaction.Commit()
                        Return _taskKey
                    Catch ex As Exception
                        dbContextTransaction.Rollback()
                        ' A bare Throw rethrows the original exception with its stack trace after
                        ' the rollback.
                        Throw
                    End Try
                End Using

            End Using

        Else
            ' With a caller's context, no transaction is opened here.
            Return _WorkflowTaskComplete(documentId, taskKey, fromReceipt, details, userId, machineName, outsideContext)
        End If

    End Function

    ''' <summary>
    ''' Logs the completed task for the document in ctx and queues a pending entry for the next
    ''' task of its primary instrument's workflow schema. Returns the next task's key, or Nothing (no key)
    ''' when the schema has no later task or the instrument has no schema.
    ''' </summary>
    Private Function _WorkflowTaskComplete(documentId As Integer, taskKey As Integer, fromReceipt As Boolean, details As String,
                                           userId As Integer, machineName As String, ctx As BrateNoDataContext) As WorkflowTaskKeys
        ' Returning Nothing from a function typed as an enum yields the enum's zero value, not a
        ' null reference.
        If documentId = 0 Then Return Nothing

        ' The query gives Nothing when the document has no primary instrument row, and 0 when the
        ' primary instrument has no WorkflowSchemaId. Nothing returns at once. A value of 0 takes
        ' the schema-less branch, which still logs events but never queues a next task.
        Dim workflowSchemaId = (From di In ctx.DocumentInstrumentEntities
                                Where di.DocumentId = documentId AndAlso di.IsPrimary
                                Select CType(If(di.InstrumentEntity.WorkflowSchemaId, 0), Integer?)).FirstOrDefault()
        If Not workflowSchemaId.HasValue Then Return Nothing
        Dim documentEntity = ctx.DocumentEntities.FirstOrDefault(Function(d) d.DocumentId = documentId)
        If documentEntity Is Nothing Then Return Nothing
        Dim documentNumber = documentEntity.DocumentNumber
        ' An unset IsERecorded counts as False, so Returned and Scanned tasks are skipped only
        ' when it is True.
        Dim eRecording = documentEntity.IsERecorded.GetValueOrDefault()
        Dim currentTaskFound = False
        Dim thisTaskName As String = String.Empty

        ' A schema is assigned. The completed entry and the pending next task are both written to
        ' the event log.
        If workflowSchemaId > 0 Then
            ' The task with this key that has the lowest TaskOrder in the document's schema.
            Dim wtq = (From wt In ctx.WorkflowTaskEntities
                       Join wst In ctx.WorkflowSchemaTaskEntities On wt.TaskId Equals wst.TaskId
                       Where wt.TaskKey = taskKey AndAlso wst.SchemaId = workflowSchemaId
                       Order By wst.TaskOrder
                       Select wt.TaskId, wst.TaskOrder, wt.TaskName).FirstOrDefault()
            Dim thisWorkflowTaskId As Integer
            Dim thisTaskOrder As Integer
            If wtq Is Nothing Then
                ' The task key stands for the task, its title is the key's name, and only schema
                ' tasks ordered above 999 can follow.
                thisWorkflowTaskId = taskKey
                ' Enum ToString gives the member name, or the number itself when the key matches
                ' no member.
                thisTaskName = CType(taskKey, WorkflowTaskKeys).ToString()
                thisTaskOrder = 999
            Else
                thisWorkflowTaskId = wtq.TaskId
                thisTaskName = wtq.TaskName
                thisTaskOrder = wtq.TaskOrder.GetValueOrDefault()
            End If

            ' Creation is logged as an already-completed entry, with EventDateTime and
            ' EntryDateTime both set to Now. No open entry is looked up for it.
            If taskKey = WorkflowTaskKeys.Created Then
                Dim createdDetails = details
                If createdDetails = "" Then
                    createdDetails = "Document " & documentNumber & If(fromReceipt, " was created via Receipting.", " was created via Direct Indexing.")
                End If
                ctx.EventLogEntities.Add(New EventLogEntity With {.Title = "Created", .UserId = userId, .EventDateTime = Now,
                                         .ItemType = CInt(EventItemTypes.Document), .ItemId = documentId, .Workstation = machineName,
                                         .WorkflowTaskId = thisWorkflowTaskId, .EntryDateTime = Now, .Details = createdDetails})
            Else
                ' The open entry for this task is closed by stamping its user, time and
                ' workstation, so it no longer counts as the document's current state.
                Dim openEntry = ctx.EventLogEntities.FirstOrDefault(Function(e) e.ItemType = CInt(EventItemTypes.Document) AndAlso e.ItemId = documentId AndAlso
                                                                        e.WorkflowTaskId = thisWorkflowTaskId AndAlso Not e.EventDateTime.HasValue)
                ' With no open entry for this task, a completed entry is added instead.
                If openEntry Is Nothing Then
                    openEntry = New EventLogEntity With {.ItemType = CInt(EventItemTypes.Document), .ItemId = documentId,
                                                         .WorkflowTaskId = thisWorkflowTaskId, .EntryDateTime = Now}
                    ctx.EventLogEntities.Add(openEntry)
                End If
                openEntry.UserId = userId
                openEntry.EventDateTime = Now
                openEntry.Workstation = machineName
                If taskKey = WorkflowTaskKeys.EaIntegration Then
                    ' The title depends on an exact match with this details text. Any other text,
                    ' including an empty string, gives "Submission Success".
                    openEntry.Title = If(details = "Document type does not require sending to assessor", "Submission Not Required", "Submission Success")
                Else
                    openEntry.Title = thisTaskName
                End If
                openEntry.Details = details
            End If

            'Get next task
            Dim skippedKeys As New List(Of Integer?)
            ' Example: in a schema ordered Created 1, Scanned 2, Returned 3, Validated 4,
            ' completing Created on an e-recorded document queues Validated, because orders 2 and
            ' 3 are skipped.
            If eRecording Then skippedKeys.AddRange({WorkflowTaskKeys.Returned, WorkflowTaskKeys.Scanned})
            ' The strict greater-than means a task with the same TaskOrder as the completed one is
            ' never chosen as next.
            Dim nextTask = (From st In ctx.WorkflowSchemaTaskEntities
                            Join wt In ctx.WorkflowTaskEntities On st.TaskId Equals wt.TaskId
                            Where st.SchemaId = workflowSchemaId AndAlso st.TaskOrder > thisTaskOrder AndAlso Not skippedKeys.Contains(wt.TaskKey)
                            Order By st.TaskOrder
                            Select wt).FirstOrDefault()
            If nextTask IsNot Nothing Then
                ' taskKey now holds the next task's key, which becomes the return value. A null
                ' TaskKey becomes 0.
                taskKey = nextTask.TaskKey.GetValueOrDefault()
                Dim nextTaskId = nextTask.TaskId
                ' Completing the same step again does not queue the next task twice.
                If Not ctx.EventLogEntities.Any(Function(e) e.ItemId = documentId AndAlso e.WorkflowTaskId = nextTaskId AndAlso Not e.EventDateTime.HasValue) Then
                    ' EventDateTime Nothing marks this entry as pending. This is the entry that
                    ' GetDocumentCurrentState reads and DeletePendingEventLogs removes.
                    ctx.EventLogEntities.Add(New EventLogEntity With {.Title = nextTask.TaskName, .UserId = 0, .EventDateTime = Nothing, .Details = "",
                                             .ItemType = CInt(EventItemTypes.Document), .ItemId = documentId, .Workstation = "",
                                             .WorkflowTaskId = nextTaskId, .EntryDateTime = Now})
                End If
                currentTaskFound = True
            End If
            ' All adds and edits made in this branch are written in one SaveChanges. Under
            ' WorkflowTaskComplete's own transaction, they become permanent only at Commit.
            ctx.SaveChanges()
        Else
            ' With no schema, only the key cases listed here write an entry, each through
            ' _LogEvent with no task id. Any other key logs nothing.
            Select Case taskKey
                Case CInt(WorkflowTaskKeys.Created)
                    If details = "" Then details = "Document " & documentNumber & If(fromReceipt, " was created via Receipting.", " was created via Direct Indexing.")
                    _LogEvent(documentId, userId, "Created", details, machineName, EventItemTypes.Document, Now, dbContext:=ctx)
                Case CInt(WorkflowTaskKeys.Scanned)
                    If details = "" Then details = "Images processed through batch scanning."
                    _LogEvent(documentId, userId, "Modified", details, machineName, EventItemTypes.Document, Now, dbContext:=ctx)
                Case CInt(WorkflowTaskKeys.Validated)
                    _LogEvent(documentId, userId, "Validated", details, machineName, EventItemTypes.Document, Now, dbContext:=ctx)
                Case CInt(WorkflowTaskKeys.Returned)
                    _LogEvent(documentId, userId, "Returned", details, machineName, EventItemTypes.Document, Now, dbContext:=ctx)
                Case 99
                    _LogEvent(documentId, userId, thisTaskName, details, machineName, EventItemTypes.Document, Now, dbContext:=ctx)
            End Select
        End If

        ' A key is returned only when a next task was found in the schema. Otherwise the result is
        ' the enum's zero value.
        If currentTaskFound Then
            Return CType(taskKey, WorkflowTaskKeys)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Builds a completed event log entity and passes it to EventLogDal.AddEventLogEntity, along
    ''' with the caller's context when one is given.
    ''' </summary>
    Private Sub _LogEvent(itemId As Integer, userId As Integer, title As String, details As String,
                          workstationName As String, itemType As EventItemTypes, eventDateTime As Date?, Optional workflowTaskId As Integer? = Nothing, Optional dbContext As BrateNoDataContext = Nothing)

        Dim eventLogDal As New EventLogDal(_connectionString)
        Dim ee As New EventLogEntity
        ee.EntryDateTime = Now
        ee.EventDateTime = eventDateTime
        ee.ItemId = itemId
        ee.ItemType = itemType
        ee.UserId = userId
        ee.Workstation = workstationName
        ee.Title = title
        ee.Details = details
        ' The task id defaults to Nothing, so entries logged this way are not tied to any workflow
        ' task.
        ee.WorkflowTaskId = workflowTaskId
        eventLogDal.AddEventLogEntity(ee, dbContext)

    End Sub

End Class
End Namespace
