' Moves documents through a workflow schema using EventLog rows, where a row with a null
' EventDateTime is an open task. WorkflowTaskComplete closes the current task's row and opens one
' for the next task in the schema's TaskOrder. It comes in two overloads: one uses OleDb SQL on
' the caller's connection, the other uses a LINQ ServerDataDC. Documents whose primary instrument
' has no schema get a single LogEvent record instead. BeginAutomatedTask starts tasks that need no
' user. For EaIntegration it clears the document's rows from the main form's workflow grid,
' registers a BackgroundProcess and sends the document on a BackgroundWorker, and DoWork then
' completes the task through WorkflowTaskComplete.
Imports System.Data.OleDb
Imports BrateNo.Common.Enums
Imports AlbeTec.Txr
Imports System.ComponentModel
Imports System.Data.Linq.SqlClient

Namespace BrateNo
Module WorkflowModule

#Region "EaIntegration"
    Partial Private Class EaIntegration
        ''' <summary>
        ''' Holds the process record of the latest DoEaIntegration run, so RunWorkerCompleted can
        ''' remove that same record from ProcessesRunning.
        ''' </summary>
        Dim _backgroundIntegrationProcess As BackgroundProcess = Nothing

        ''' <summary>
        ''' Declared WithEvents so that the DoWork and RunWorkerCompleted handlers below attach
        ''' through their Handles clauses.
        ''' </summary>
        Private WithEvents IntegrationSoapExporter As New BackgroundWorker


        ''' <summary>
        ''' Runs on the calling thread and returns once the worker has started; the task itself is
        ''' completed later, inside DoWork. BeginAutomatedTask creates a new instance for each call.
        ''' </summary>
        Public Sub DoEaIntegration(docId As Integer)

            Dim mf As frmMain = CType(MainForm, frmMain)

            With mf.fStart

                Dim rh As Integer
                rh = 0
                ' Walks the grid by row handle index. Rows with no backing DataRow are deleted
                ' along with rows whose DocID matches, so the document no longer shows in the
                ' workflow grid while it is being sent.
                While rh < .gvWorkflow.RowCount
                    Dim dr As DataRow = .gvWorkflow.GetDataRow(rh)
                    If dr Is Nothing Then
                        .gvWorkflow.DeleteRow(.gvWorkflow.GetRowHandle(rh))
                    Else
                        ' dr("DocID") is an Object, so this comparison is late-bound against the
                        ' Integer docId.
                        If dr("DocID") = docId Then
                            .gvWorkflow.DeleteRow(.gvWorkflow.GetRowHandle(rh))
                        End If
                    End If
                    rh += 1
                End While

                ' The run is registered in ProcessesRunning before the worker starts, so it is
                ' listed while the send is in progress. It cannot be cancelled and expires five
                ' minutes after it starts.
                _backgroundIntegrationProcess = New BackgroundProcess
                With _backgroundIntegrationProcess
                    .BackgroundWorker = IntegrationSoapExporter
                    .IsRunning = True
                    .ProcessName = "Syncing With Assessor"
                    .StartTime = Now
                    .CanCancel = False
                    .Expires = Now.AddMinutes(5)
                End With
                ProcessesRunning.Add(_backgroundIntegrationProcess)
                ' The ID travels as a one-element Integer array, which DoWork unpacks with
                ' CType(e.Argument, Integer())(0).
                Me.IntegrationSoapExporter.RunWorkerAsync(New Integer() {docId})

            End With

        End Sub

        Private Sub IntegrationSoapExporter_DoWork(sender As Object, e As DoWorkEventArgs) Handles IntegrationSoapExporter.DoWork
            ' Sends the document (its ID in the Integer array DoEaIntegration passes) to the
            ' assessor's document service that the ea_service_url option names, as its document set;
            ' the service's answer is the result. Once sent, the document's assessor task is done.
            Dim docId As Integer = CType(e.Argument, Integer())(0)
            Dim controller As New IntegrationController(docId, AssessorServiceTypes.Eagle)
            Using proxy As New RenvaNor.EaIntegrationProxy
                e.Result = proxy.putDocuments(controller.ToSoap(), AppOptions.GetOption("ea_service_username"))
            End Using
            ' This call has no connection argument, so it resolves to the ServerDataDC overload
            ' with a fresh context. If putDocuments throws, this line is not reached, the task
            ' stays open, and BackgroundWorker hands the exception to RunWorkerCompleted as
            ' e.Error.
            WorkflowTaskComplete(docId, WorkflowTaskKeys.EaIntegration)
        End Sub

        Private Sub EaSoapExporter_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles IntegrationSoapExporter.RunWorkerCompleted
            ' Runs whether DoWork succeeded or threw; e.Result and e.Error are not read, and only
            ' the process record is removed.
            ProcessesRunning.Remove(_backgroundIntegrationProcess)
        End Sub
    End Class
#End Region


    ''' <summary>
    ''' OleDb overload, working on the caller's connection and optional transaction. A taskKey of 1
    ''' means the document was just created. For any other key, the current task is whichever entry
    ''' is open for the document. It returns the next task's key, or Unknown when no next task was
    ''' found.
    ''' </summary>
    Public Function WorkflowTaskComplete(ByVal docID As Integer, _
                                         ByVal taskKey As Integer, _
                                         ByVal con As OleDb.OleDbConnection, _
                                         Optional ByVal trans As OleDb.OleDbTransaction = Nothing, _
                                         Optional ByVal FromReceipt As Boolean = False, _
                                         Optional details As String = "") As WorkflowTaskKeys
        Dim cmd As New OleDbCommand
        Dim sql As String = ""
        Dim dr As OleDbDataReader
        Dim docNumber As String = ""
        Dim userId As Integer = 0
        Dim timeCreated As String = ""
        Dim details2 As String
        Dim eventDetails As String = ""
        Dim currWorkflowTaskID As Integer
        Dim nextWorkflowTaskID As Integer = 0
        Dim workstation As String = ""
        Dim workflowSchemaID As Integer? = 0
        Dim nextTaskName As String
        Dim currTaskName As String
        Dim eRecording As Boolean = False
        Dim eventLogEntryID As Integer = 0
        Dim taskCompleteOk As Boolean = True

        cmd.Connection = con
        If Not trans Is Nothing Then
            cmd.Transaction = trans
        End If

        ' Only the primary instrument's schema counts. With no matching row, workflowSchemaID
        ' stays 0 and docNumber stays empty, which sends the function to the LogEvent branch
        ' further down.
        sql = "SELECT Documents.DocNumber, Documents.eRecorded, Instruments.WorkflowSchemaID FROM Documents INNER JOIN " & _
              "DocInstruments ON Documents.DocID = DocInstruments.DocID INNER JOIN " & _
              "Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID AND " & _
              "DocInstruments.IsPrimary = 1 WHERE Documents.DocID = " & docID
        cmd.CommandText = sql
        dr = cmd.ExecuteReader
        If dr.Read Then
            ' Appending "" turns a database null into an empty string, and Val of that gives 0,
            ' the no-schema value.
            workflowSchemaID = Val(dr("WorkflowSchemaID") & "")
            docNumber = dr("DocNumber") & ""
            ' eRecorded is compared as text, so only a value that prints as "True" marks the
            ' document as e-recorded.
            eRecording = If(dr("eRecorded") & "" = "True", True, False)
        End If
        dr.Close()

        ' A new document has no open entry yet, so its task is found by key alone. For other keys
        ' the passed taskKey is not used to find the task; the document's open EventLog entry
        ' decides it.
        If taskKey = 1 Then
            sql = "SELECT TaskName, TaskID FROM WorkflowTasks WHERE TaskKey = " & taskKey
        Else
            ' TOP 1 with no ORDER BY picks one open entry when several exist.
            sql = "SELECT TOP 1 WT.TaskName, WT.TaskID " & _
                  "FROM WorkflowTasks WT INNER JOIN " & _
                  "EventLog EL ON EL.WorkflowTaskID  = WT.TaskID " & _
                  "WHERE EL.ItemID = " & docID & _
                      " AND EL.EventDateTime IS NULL"
        End If

        cmd.CommandText = sql
        dr = cmd.ExecuteReader

        currWorkflowTaskID = 0
        currTaskName = ""
        If dr.Read Then
            currWorkflowTaskID = dr("TaskID")
            currTaskName = dr("TaskName")
            dr.Close()
        Else
            dr.Close()
            cmd.Dispose()
            ' With no current task the function returns before writing anything. This also happens
            ' for documents without a schema, so no LogEvent record is made in that case either.
            Return WorkflowTaskKeys.Unknown
        End If

        If workflowSchemaID > 0 Then
            If taskKey = 1 Then
                details2 = "Created"
                userId = CurrentUser.UserID
                ' timeCreated holds SQL literal text, here a quoted timestamp and later the bare
                ' word NULL, so it is spliced into the statement without further quoting.
                timeCreated = "'" & Now.ToString & "'"
                workstation = GetMachineName()

                If FromReceipt Then
                    eventDetails = "Document " & docNumber & " was created via Receipting."
                Else
                    eventDetails = "Document " & docNumber & " was created via Direct Indexing."
                End If
                If details <> "" Then
                    eventDetails = details
                End If

                ' Creation inserts a row that is already completed (EventDateTime set) for the
                ' current task, rather than updating an open one.
                sql = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation], [WorkflowTaskID], [EntryDateTime]) " & _
                      "VALUES ('" & SQLSafe(details2, False) & "', " & _
                      userId & ", " & _
                      timeCreated & ", '" & _
                      SQLSafe(eventDetails, False) & "', " & _
                      CInt(EventItemTypes.Document) & ", " & _
                      docID & ", '" & _
                      workstation & "', " & _
                      currWorkflowTaskID & ", '" & _
                      Now.ToString & "')"
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Else
                userId = CurrentUser.UserID
                timeCreated = "'" & Now.ToString & "'"
                workstation = GetMachineName()
                eventDetails = ""

                If details <> "" Then
                    eventDetails = details
                End If

                ' The title is the task name, except for EaIntegration. There, the exact text
                ' "Document type does not require sending to assessor" chooses "Submission Not
                ' Required" and any other text chooses "Submission Success".
                Dim titleUpdate As String = currTaskName
                If taskKey = WorkflowTaskKeys.EaIntegration Then
                    If details = "Document type does not require sending to assessor" Then
                        titleUpdate = "Submission Not Required"
                    Else
                        titleUpdate = "Submission Success"
                    End If
                End If

                ' Matches only the still-open row for this task, so the completion time, user and
                ' workstation are written once.
                sql = "UPDATE EventLog " & _
                      "SET Title = '" & SQLSafe(titleUpdate, False) & "', " & _
                      "UserID = " & userId & ", " & _
                      "EventDateTime = " & timeCreated & ", " & _
                      "Details = '" & SQLSafe(eventDetails, False) & "', " & _
                      "Workstation = '" & SQLSafe(workstation, False) & "' " & _
                      "WHERE ItemID = " & docID & _
                      " AND ItemType = " & 2 & _
                      " AND WorkflowTaskID = " & currWorkflowTaskID & _
                      " AND EventDateTime IS NULL"
                cmd.CommandText = sql
                ' When no row was updated, taskCompleteOk is set to False, which stops the next
                ' task from being queued below.
                If cmd.ExecuteNonQuery = 0 Then
                    taskCompleteOk = False
                End If
            End If
            'Get next task
            sql = "SELECT TOP 1 WST.TaskID, WT.TaskName, WT.TaskKey FROM WorkflowSchemaTasks WST " & _
                  "INNER JOIN WorkflowTasks WT ON WT.TaskID = WST.TaskID " & _
                  "WHERE TaskOrder > (SELECT TaskOrder FROM WorkflowSchemaTasks WHERE TaskID = " & currWorkflowTaskID & " AND SchemaID = " & workflowSchemaID & ") " & _
                  "AND SchemaID = " & workflowSchemaID & IIf(eRecording, " AND TaskKey NOT IN (" & WorkflowTaskKeys.Scanned & _
                "," & WorkflowTaskKeys.Returned & ") ", " ") & "ORDER BY TaskOrder"
            ' The next task is the first schema task with a higher TaskOrder; e-recorded documents
            ' skip Scanned and Returned. For example, if the current TaskOrder is 3 and tasks 4
            ' (Scanned) and 5 follow, an e-recorded document moves to 5. taskKey is overwritten
            ' here and becomes the return value.
            cmd.CommandText = sql
            dr = cmd.ExecuteReader
            nextTaskName = ""
            If dr.Read Then
                nextWorkflowTaskID = dr("TaskID")
                nextTaskName = dr("TaskName")
                taskKey = dr("TaskKey")
            Else
                nextWorkflowTaskID = 0
            End If
            dr.Close()

            ' A next task is queued only when one exists and the current row was closed; for the
            ' Created path the flag is always True.
            If nextWorkflowTaskID > 0 And taskCompleteOk Then
                'Look for next item for this doc
                sql = "SELECT EntryID FROM EventLog " & _
                      "WHERE EventDateTime IS NULL " & _
                      "AND ItemID = " & docID & " " & _
                      "AND WorkflowTaskID = " & nextWorkflowTaskID
                cmd.CommandText = sql
                ' ExecuteScalar gives Nothing when no row exists; & "" and Val turn that into 0.
                eventLogEntryID = Val(cmd.ExecuteScalar & "")
                ' Completing the same step again does not queue the next task twice.
                If eventLogEntryID = 0 Then
                    userId = 0
                    ' User 0, a NULL EventDateTime and an empty workstation make this an open
                    ' entry, which is the form the current-task query above looks for.
                    timeCreated = "NULL"
                    workstation = ""
                    sql = "INSERT INTO EventLog ([Title], [UserID], [EventDateTime], [Details], [ItemType], [ItemID], [Workstation], [WorkflowTaskID], [EntryDateTime]) " & _
                          "VALUES ('" & SQLSafe(nextTaskName, False) & "', " & _
                          userId & ", " & _
                          timeCreated & ", '" & _
                          "', " & _
                          CInt(EventItemTypes.Document) & ", " & _
                          docID & ", '" & _
                          workstation & "', " & _
                          nextWorkflowTaskID & ", '" & _
                          Now.ToString & "')"
                    cmd.CommandText = sql
                    cmd.ExecuteNonQuery()
                End If
            End If

        Else
            ' With no schema, one plain LogEvent record is written and nothing is queued, so
            ' nextWorkflowTaskID stays 0 and Unknown is returned. Cases 2 and 99 call LogEvent
            ' without the connection and transaction.
            Select Case taskKey
                Case 1
                    If FromReceipt Then
                        LogEvent("Created", "Document " & docNumber & " was created via Receipting.", EventItemTypes.Document, docID, con, trans)
                    Else
                        LogEvent("Created", "Document " & docNumber & " was created via Direct Indexing.", EventItemTypes.Document, docID, con, trans)
                    End If
                Case 2
                    If details = "" Then
                        details = "Images processed through batch scanning."
                    End If
                    LogEvent("Modified", details, EventItemTypes.Document, docID)
                Case 4
                    LogEvent("Validated", details, EventItemTypes.Document, docID, con, trans)
                Case 5
                    LogEvent("Returned", details, EventItemTypes.Document, docID, con, trans)
                Case 99
                    LogEvent(currTaskName, details, EventItemTypes.Document, docID)
                Case Else
            End Select

        End If

        cmd.Dispose()

        ' The next task's key is returned whenever a next task was found, even when closing the
        ' current row matched nothing.
        If nextWorkflowTaskID <> 0 Then
            Return taskKey
        Else
            Return WorkflowTaskKeys.Unknown
        End If
    End Function

    ''' <summary>
    ''' LINQ overload. The current task is found by taskKey within the document's schema, not by the
    ''' open entry. Every change is queued on one ServerDataDC and saved by a single SubmitChanges
    ''' at the end. Passing a dataContext lets those changes share the caller's context.
    ''' </summary>
    Public Function WorkflowTaskComplete(ByVal docID As Integer, _
                                         ByVal taskKey As Integer, _
                                         Optional fromReceipt As Boolean = False, _
                                         Optional details As String = "", _
                                         Optional ByRef dataContext As ServerDataDC = Nothing) As WorkflowTaskKeys
        ' A zero ID returns Unknown before any query runs.
        If docID = 0 Then Return WorkflowTaskKeys.Unknown
        Dim timeCreated As Date?
        Dim dc As ServerDataDC
        Dim workflowSchemaID? As Integer
        Dim documentNumber As String = ""
        Dim sh As String = String.Empty
        Dim eRecording As Boolean

        If dataContext Is Nothing Then
            dc = New ServerDataDC
        Else
            dc = dataContext
        End If
        Dim currentTaskFound As Boolean = False


        ' Missing schemas map to 0. FirstOrDefault over these nullable values gives Nothing only
        ' when the document has no primary instrument, and the next line returns Unknown in that
        ' case.
        workflowSchemaID = (From di In dc.DocInstruments Where di.DocID = docID And di.IsPrimary _
                            Select If(di.Instrument.WorkflowSchemaID Is Nothing, 0, di.Instrument.WorkflowSchemaID)).FirstOrDefault
        If Not workflowSchemaID.HasValue Then Return WorkflowTaskKeys.Unknown
        Dim dq = From d In dc.Documents Where d.DocID = docID
        ' A missing document row also returns Unknown before anything is written.
        If dq.Any Then
            documentNumber = dq.First.DocNumber
            eRecording = If(dq.First.eRecorded.HasValue, dq.First.eRecorded, False)
        Else
            Return WorkflowTaskKeys.Unknown
        End If

        If workflowSchemaID > 0 Then
            ' Left-joins open entries onto the tasks carrying this key in the document's schema
            ' and takes the one with the lowest TaskOrder.
            Dim wtq = (From wt In dc.WorkflowTasks _
                       From el In dc.EventLogs.Where(Function(x) x.ItemID = docID And x.WorkflowTaskID = wt.TaskID And x.EventDateTime Is Nothing).DefaultIfEmpty() _
                       Join wst In dc.WorkflowSchemaTasks On wt Equals wst.WorkflowTask _
                       Where wt.TaskKey = taskKey And wst.WorkflowSchema.SchemaID = workflowSchemaID And _
                             If(el Is Nothing, True, el.ItemID = docID And el.WorkflowTaskID = wt.TaskID And el.EventDateTime Is Nothing) _
                       Order By wst.TaskOrder _
                       Select wt.TaskID, wst.TaskOrder, wt.TaskName).FirstOrDefault
            Dim thisWorkflowTaskID As Integer = 0
            Dim thisTaskOrder As Integer = 0

            ' When the key is not in the schema, the key itself stands as the task ID and the enum
            ' name as the title. A TaskOrder of 999 means only tasks ordered above 999 can follow.
            If wtq Is Nothing Then
                'This is a bit of a hack but handles exceptions until entire event logging systems is looked at and tidied up
                thisWorkflowTaskID = taskKey
                sh = CType(taskKey, WorkflowTaskKeys).ToString()
                thisTaskOrder = 999
            Else
                thisWorkflowTaskID = wtq.TaskID
                sh = wtq.TaskName
                thisTaskOrder = CInt(wtq.TaskOrder)
            End If

            ' Created inserts an already completed row instead of closing an open one.
            If taskKey = WorkflowTaskKeys.Created Then
                Dim el As New EventLog
                With el
                    .Title = "Created"
                    .UserID = CurrentUser.UserID
                    .EventDateTime = Now
                    .ItemType = CInt(EventItemTypes.Document)
                    .ItemID = docID
                    .Workstation = GetMachineName()
                    .WorkflowTaskID = thisWorkflowTaskID
                    .EntryDateTime = Now
                    If details <> "" Then
                        .Details = details
                    Else
                        If fromReceipt Then
                            .Details = "Document " & documentNumber & " was created via Receipting."
                        Else
                            .Details = "Document " & documentNumber & " was created via Direct Indexing."
                        End If
                    End If
                End With
                dc.EventLogs.InsertOnSubmit(el)
            Else
                ' The open entry for this task is reused if there is one. Otherwise a new row is
                ' inserted, so the completion is recorded even when the task was never queued.
                Dim ef = (From e In dc.EventLogs _
                         Where e.ItemType = CInt(EventItemTypes.Document) AndAlso e.ItemID = docID AndAlso
                              e.WorkflowTaskID = thisWorkflowTaskID AndAlso
                              e.EventDateTime Is Nothing).FirstOrDefault
                If ef Is Nothing Then
                    ef = New EventLog
                    With ef
                        .ItemType = CInt(EventItemTypes.Document)
                        .ItemID = docID
                        .WorkflowTaskID = thisWorkflowTaskID
                        .EntryDateTime = Now
                    End With
                    dc.EventLogs.InsertOnSubmit(ef)
                End If
                With ef
                    .UserID = CurrentUser.UserID
                    .EventDateTime = Now
                    .Workstation = GetMachineName()

                    'Added the checks to adjust titles as the "task" is effectivley being skipped over to satisfy specific criteria a document caused
                    If taskKey = WorkflowTaskKeys.EaIntegration Then
                        If details = "Document type does not require sending to assessor" Then
                            .Title = "Submission Not Required"
                        Else
                            .Title = "Submission Success"
                        End If
                    Else
                        .Title = sh
                    End If

                    If details <> "" Then
                        .Details = details
                    Else
                        .Details = ""
                    End If
                End With
            End If
            'Get next task
            Dim wstl = From st In dc.WorkflowSchemaTasks Join wt In dc.WorkflowTasks On st.TaskID Equals wt.TaskID _
                Where st.SchemaID = workflowSchemaID AndAlso st.TaskOrder > thisTaskOrder _
                Order By st.TaskOrder _
                Select wt

            ' For e-recorded documents Scanned and Returned are dropped; the double CType turns
            ' the stored TaskKey into the enum for Contains.
            If eRecording Then
                wstl = From x In wstl Where Not New WorkflowTaskKeys() {WorkflowTaskKeys.Returned, WorkflowTaskKeys.Scanned}.Contains(CType(CType(x.TaskKey, Integer), WorkflowTaskKeys))
            End If
            ' The query runs here and yields the first remaining task in TaskOrder, or Nothing at
            ' the end of the schema.
            Dim wtr = wstl.FirstOrDefault

            If wtr IsNot Nothing Then
                taskKey = CInt(wtr.TaskKey)
                ' Guards against queueing the next task twice, as in the OleDb overload. It is a
                ' database query, so rows only queued with InsertOnSubmit on this context are not
                ' seen.
                Dim openEntries = From e In dc.EventLogs Where e.ItemID = docID AndAlso e.WorkflowTaskID = wtr.TaskID And e.EventDateTime Is Nothing
                If Not openEntries.Any Then
                    Dim el As EventLog
                    el = New EventLog
                    With el
                        .Title = wtr.TaskName
                        .UserID = 0
                        ' timeCreated is never assigned, so EventDateTime is null and the row is
                        ' left open.
                        .EventDateTime = timeCreated
                        .Details = ""
                        .ItemType = CInt(EventItemTypes.Document)
                        .ItemID = docID
                        .Workstation = ""
                        .WorkflowTaskID = wtr.TaskID
                        .EntryDateTime = Now
                    End With
                    dc.EventLogs.InsertOnSubmit(el)
                End If
                ' Only this flag decides whether the next task's key or Unknown is returned.
                currentTaskFound = True
            End If

        Else

            ' No-schema branch. The Returned and 99 cases call LogEvent without dc, so those
            ' records do not go through this context's SubmitChanges.
            Select Case taskKey
                Case CInt(WorkflowTaskKeys.Created)
                    If details <> "" Then
                        LogEvent(dc, "Created", details, EventItemTypes.Document, docID)
                    Else
                        If fromReceipt Then
                            LogEvent(dc, "Created", "Document " & documentNumber & " was created via Receipting.", EventItemTypes.Document, docID)
                        Else
                            LogEvent(dc, "Created", "Document " & documentNumber & " was created via Direct Indexing.", EventItemTypes.Document, docID)
                        End If
                    End If
                Case CInt(WorkflowTaskKeys.Scanned)
                    If details <> "" Then
                        LogEvent(dc, "Modified", details, EventItemTypes.Document, docID)
                    Else
                        LogEvent(dc, "Modified", "Images processed through batch scanning.", EventItemTypes.Document, docID)
                    End If
                Case 4
                    LogEvent(dc, "Validated", details, EventItemTypes.Document, docID)
                Case CInt(WorkflowTaskKeys.Returned)
                    LogEvent("Returned", details, EventItemTypes.Document, docID)
                Case 99
                    LogEvent(sh, details, EventItemTypes.Document, docID)
                Case Else
            End Select
        End If

        dc.SubmitChanges()

        If currentTaskFound Then
            Return taskKey
        Else
            Return WorkflowTaskKeys.Unknown
        End If

    End Function


    ''' <summary>
    ''' A Shared property, so one flag value is shared across the whole application.
    ''' </summary>
    Public Class BatchErrorReported
        Public Shared Property ErrorReported As Boolean
    End Class

    ''' <summary>
    ''' Records a completed Scanned entry for a document without queueing a next task. Nothing is
    ''' submitted here, so the entry is saved only when the caller submits the context it passed in.
    ''' </summary>
    Public Sub WorkflowScanningForERecording(DocID As Integer, _
                                             Details As String, _
                                             Optional ByRef dataContext As ServerDataDC = Nothing)
        Dim dc As ServerDataDC
        If dataContext Is Nothing Then
            dc = New ServerDataDC
        Else
            dc = dataContext
        End If
        Dim documentNumber As String = ""
        Dim workflowSchemaID? As Integer = (From di In dc.DocInstruments Where di.DocID = DocID And di.IsPrimary _
                                            Select schemaId = di.Instrument.WorkflowSchemaID).FirstOrDefault
        Dim docq = From d In dc.Documents Where d.DocID = DocID
        If docq.Any Then
            documentNumber = docq.First.DocNumber
        End If
        ' A null or zero schema falls back to a plain Modified record, with the same
        ' batch-scanning default text as the Scanned case above.
        If workflowSchemaID.HasValue AndAlso workflowSchemaID > 0 Then
            Dim ef As New EventLog
            With ef
                .Title = "Scanned"
                .UserID = CurrentUser.UserID
                .EventDateTime = Now
                .ItemType = CInt(EventItemTypes.Document)
                .ItemID = DocID
                .Workstation = GetMachineName()
                .WorkflowTaskID = 2
                .EntryDateTime = Now
                If Details <> "" Then
                    .Details = Details
                Else
                    .Details = ""
                End If
            End With
            dc.EventLogs.InsertOnSubmit(ef)
        Else
            If Details <> "" Then
                LogEvent(dc, "Modified", Details, EventItemTypes.Document, DocID)
            Else
                LogEvent(dc, "Modified", "Images processed through batch scanning.", EventItemTypes.Document, DocID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts the work for tasks done without a user. NotificationMessagesSent, Submitted and all
    ''' other keys do nothing. For auto-indexing, a missing context is created and handed back
    ''' through ByRef.
    ''' </summary>
    Public Sub BeginAutomatedTask(docId As Integer, taskKey As WorkflowTaskKeys, Optional ByRef dataContext As ServerDataDC = Nothing)

        Select Case taskKey
            Case WorkflowTaskKeys.Ea_ExtractForAutoIndexing
                Dim ai As New AutoIndexer
                If dataContext Is Nothing Then dataContext = New ServerDataDC
                ai.ExportImagesForAutoIndex(docId, dataContext)
            Case WorkflowTaskKeys.EaIntegration
                Dim ea As New EaIntegration
                ' Returns as soon as the background send has started.
                ea.DoEaIntegration(docId)
            Case WorkflowTaskKeys.NotificationMessagesSent
            Case WorkflowTaskKeys.Submitted
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Deletes every open entry with a positive WorkflowTaskID for this item ID; completed history
    ''' is kept. ItemType is not filtered.
    ''' </summary>
    Public Sub RemoveFromWorkflow(DocID As Integer)
        Dim dc As New ServerDataDC
        Dim q = From e In dc.EventLogs Where e.ItemID = DocID _
            And e.WorkflowTaskID > 0 _
            And e.EventDateTime Is Nothing
        For Each el In q
            dc.EventLogs.DeleteOnSubmit(el)
        Next
        dc.SubmitChanges()
    End Sub

    ''' <summary>
    ''' Returns "" for empty input without calling the security utility; otherwise returns the
    ''' decrypted text with control characters removed.
    ''' </summary>
    Private Function Decrypt(ByVal value As String) As String
        'TRANSLATES THE ENCRYPTED VALUE OF VALUE AND RETURNS THE DECRYPTED VALUE
        Dim sut As New BrateNoSecUtil.Security
        Dim DecryptValue As String

        If value <> "" Then
            DecryptValue = sut.Decrypt(value, "DECRYPTION_KEY_PLACEHOLDER")

            'REMOVE NON PRINTABLE/CONTROL CHARACTER - LOOKS LIKE CONTROL CHARACTERS CAN GET ADDED TO THE VALUE WHEN THE
            'OLD BROKEN ENCRYPT CARRIES OUT IT'S ENCRYPTION PROCESS. THIS ALSO ALLOWS ANY SUCH EXISTING VALUES TO BE
            'READ PROPERLY (AFTER THE FIX FOR THE ENCRYPT), UNTIL THEY ARE UPDATED.
            Dim decryptedSantizedValue As String = String.Empty

            ' Builds the result one character at a time; for example, a decrypted "ab" followed by
            ' a carriage return and line feed comes back as "ab".
            For Each strChar As Char In DecryptValue
                If Not Char.IsControl(strChar) Then
                    decryptedSantizedValue += strChar
                End If
            Next
            Return decryptedSantizedValue
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Returns the TaskID of the first task with this key; Val turns a missing match into 0.
    ''' </summary>
    Public Function GetWorkflowTaskID(taskKey As WorkflowTaskKeys) As Integer
        Using dc As New ServerDataDC
            Dim taskID = (From wt In dc.WorkflowTasks Where wt.TaskKey = taskKey _
                Select tid = wt.TaskID).FirstOrDefault
            Return Val(taskID)
        End Using
    End Function

    ''' <summary>
    ''' Reverse lookup from TaskID to TaskKey; a missing task gives 0, cast to the enum.
    ''' </summary>
    Public Function GetWorkflowTaskKey(taskId As Integer) As WorkflowTaskKeys
        Using dc As New ServerDataDC
            Dim taskKey = (From wt In dc.WorkflowTasks Where wt.TaskID = taskId _
                Select tkey = wt.TaskKey).FirstOrDefault

            Return CInt(Val(taskKey))
        End Using
    End Function

End Module
End Namespace
