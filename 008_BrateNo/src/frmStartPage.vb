Imports System.Data.OleDb
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO

Namespace BrateNo
    ''' <summary>
    ''' The start page (frmMain.fStart): the user's workflow tasks and the receipts of the day.
    ''' </summary>
    Public Class frmStartPage

        Private _receiptsValid As Boolean = False

        Private Sub frmStartPage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            LoadWorkflowTasks()
            LoadReceipts()
        End Sub

        ''' <summary>Fills the task tree with the workflow tasks the user works.</summary>
        Public Sub LoadWorkflowTasks()
            tvwWorkflowTasks.Nodes.Clear()
            Using cmd As New OleDbCommand("SELECT WorkflowTasks.TaskID, WorkflowTasks.TaskKey, WorkflowTasks.TaskName FROM UserWorkflowTasks INNER JOIN WorkflowTasks ON UserWorkflowTasks.TaskID = WorkflowTasks.TaskID " &
                                          "WHERE UserWorkflowTasks.UserID = ? ORDER BY WorkflowTasks.ReportSort, WorkflowTasks.TaskName", SharedConnection)
                cmd.Parameters.AddWithValue("@UserID", CurrentUser.UserID)
                Using rdr As OleDbDataReader = cmd.ExecuteReader()
                    While rdr.Read()
                        Dim state As New DocumentWorkflowState With {.TaskId = CInt(rdr("TaskID")), .TaskName = rdr("TaskName").ToString()}
                        If Not IsDBNull(rdr("TaskKey")) Then
                            state.TaskKey = CInt(rdr("TaskKey"))
                            state.TaskType = CType(state.TaskKey.Value, WorkflowTaskKeys)
                        End If
                        tvwWorkflowTasks.Nodes.Add(New TreeNode(state.TaskName) With {.Tag = state})
                    End While
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Shows the documents that wait in the task: those with a step in it not done yet (no event
        ''' time), the soonest due first.
        ''' </summary>
        Public Sub LoadWorkflow(ByVal taskId As Integer)
            Dim sql As String = "SELECT Documents.DocID, Documents.DocNumber, EventLog.DueDateTime AS Due, Documents.RecordDateTime AS Recorded, Documents.Pages " &
                                "FROM EventLog INNER JOIN Documents ON EventLog.ItemID = Documents.DocID " &
                                "WHERE EventLog.ItemType = ? AND EventLog.WorkflowTaskID = ? AND EventLog.EventDateTime IS NULL " &
                                "ORDER BY EventLog.DueDateTime, Documents.DocNumber"
            Dim documents As New DataTable
            Using cmd As New OleDbCommand(sql, SharedConnection)
                cmd.Parameters.AddWithValue("@ItemType", CInt(EventItemTypes.Document))
                cmd.Parameters.AddWithValue("@TaskID", taskId)
                Using da As New OleDbDataAdapter(cmd)
                    da.Fill(documents)
                End Using
            End Using
            WorkflowGrid.DataSource = documents
        End Sub

        Private Sub tvwWorkflowTasks_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvwWorkflowTasks.AfterSelect
            Dim state = TryCast(e.Node.Tag, DocumentWorkflowState)
            If state IsNot Nothing Then LoadWorkflow(state.TaskId.Value)
        End Sub

        ''' <summary>
        ''' Opens the document double-clicked in the document window, unlocked to be worked from the
        ''' queue of the task selected (a document checked out elsewhere is not opened).
        ''' </summary>
        Private Sub gvWorkflow_DoubleClick(sender As Object, e As EventArgs) Handles gvWorkflow.DoubleClick
            Dim row As DataRow = gvWorkflow.GetFocusedDataRow()
            Dim state = TryCast(tvwWorkflowTasks.SelectedNode?.Tag, DocumentWorkflowState)
            If row Is Nothing OrElse state Is Nothing Then Return
            Dim source As EnumsAndStructs.DocOpenSource
            Select Case state.TaskType
                Case WorkflowTaskKeys.Scanned : source = EnumsAndStructs.DocOpenSource.ScanQueue
                Case WorkflowTaskKeys.Indexed : source = EnumsAndStructs.DocOpenSource.IndexQueue
                Case WorkflowTaskKeys.Validated : source = EnumsAndStructs.DocOpenSource.ValidationQueue
                Case WorkflowTaskKeys.Returned : source = EnumsAndStructs.DocOpenSource.ReturnQueue
                Case Else : source = EnumsAndStructs.DocOpenSource.OtherWorkflow
            End Select
            FormOpenAndClose.OpenDocument(CInt(row("DocID")), source, Me, True)
        End Sub

        ''' <summary>Takes the document's row off the workflow grid; True when it had one.</summary>
        Public Function RemoveWorkflowTask(ByVal docId As Integer) As Boolean
            For rowHandle = gvWorkflow.RowCount - 1 To 0 Step -1
                Dim row As DataRow = gvWorkflow.GetDataRow(rowHandle)
                If row IsNot Nothing AndAlso CInt(row("DocID")) = docId Then
                    gvWorkflow.DeleteRow(rowHandle)
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' A package moved between eRecording queues (workflow tasks): the task shown is read again
        ''' when it is the queue the package left or entered.
        ''' </summary>
        Public Sub UpdateERecordingGridAndCounts(ByVal notification As BrateNoNotificationModule.ERecordingNotification)
            If InvokeRequired Then
                Invoke(New Action(Of BrateNoNotificationModule.ERecordingNotification)(AddressOf UpdateERecordingGridAndCounts), notification)
                Return
            End If
            Dim package = notification.Package
            Dim shown = If(tvwWorkflowTasks.SelectedNode Is Nothing, Nothing, TryCast(tvwWorkflowTasks.SelectedNode.Tag, DocumentWorkflowState))
            If package Is Nothing OrElse shown Is Nothing Then Return
            If shown.TaskId = package.CurrentQueueId OrElse shown.TaskId = package.PreviousQueueId Then LoadWorkflow(shown.TaskId.Value)
        End Sub

        ''' <summary>Marks the receipts as changed; they reload when the start page shows next.</summary>
        Public Sub InvalidateReceipts()
            _receiptsValid = False
            If Me.Visible Then LoadReceipts()
        End Sub

        ''' <summary>
        ''' Closed by the user (its close box, Ctrl+F4) the start page is only hidden: File > Start Page shows it
        ''' again, and the windows that refresh it keep working on it.
        ''' </summary>
        Private Sub frmStartPage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            If e.CloseReason <> CloseReason.UserClosing Then Return
            e.Cancel = True
            Hide()
        End Sub

        Private Sub frmStartPage_Activated(sender As Object, e As EventArgs) Handles Me.Activated
            If Not _receiptsValid Then LoadReceipts()
        End Sub

        Private Sub ReceiptsGridSelectorTreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles ReceiptsGridSelectorTreeView.AfterSelect
            LoadReceipts()
        End Sub

        ''' <summary>Shows the day's receipts: the user's own, or everyone's.</summary>
        Public Sub LoadReceipts()
            Dim mine As Boolean = ReceiptsGridSelectorTreeView.SelectedNode Is Nothing OrElse ReceiptsGridSelectorTreeView.SelectedNode.Name = "MyReceipts"
            Dim sql As String = "SELECT ReceiptNumber AS [Receipt #], ReceiptDateTime AS [Date/Time], CustomerName AS Customer, Void, ReceiptID, Type FROM Receipts " &
                                "WHERE ReceiptDateTime >= ?" & If(mine, " AND UserID = ?", "") & " ORDER BY ReceiptDateTime DESC"
            Using cmd As New OleDbCommand(sql, SharedConnection)
                cmd.Parameters.AddWithValue("@Today", Today)
                If mine Then cmd.Parameters.AddWithValue("@UserID", CurrentUser.UserID)
                Dim receipts As New DataTable
                Using da As New OleDbDataAdapter(cmd)
                    da.Fill(receipts)
                End Using
                ReceiptsGrid.DataSource = receipts
            End Using
            _receiptsValid = True
        End Sub

        ''' <summary>The ids the double-click reads stay hidden: Mono makes the columns again when the page is first shown.</summary>
        Private Sub ReceiptsGrid_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles ReceiptsGrid.DataBindingComplete
            ReceiptsGrid.Columns("ReceiptID").Visible = False
            ReceiptsGrid.Columns("Type").Visible = False
        End Sub

        ''' <summary>A receipt double-clicked opens in its window: a POA or refund on account, an adjustment, else the receipt.</summary>
        Private Sub ReceiptsGrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles ReceiptsGrid.CellDoubleClick
            If e.RowIndex < 0 Then Return
            Dim row = CType(ReceiptsGrid.Rows(e.RowIndex).DataBoundItem, DataRowView)
            Select Case row("Type") & ""
                Case "POA", "ROA" : OpenPOA(CLng(row("ReceiptID")))
                Case "Adjustment" : OpenAdjustment(CLng(row("ReceiptID")))
                Case Else : OpenReceipt(CLng(row("ReceiptID")))
            End Select
        End Sub

    End Class
End Namespace
