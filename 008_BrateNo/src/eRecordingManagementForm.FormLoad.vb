' Sets up and guards the eRecording management form. On load, it fills the tree view and list
' views from the database through the Load methods, selects the first tree node, and binds the
' action item type choices. LoadTasks and LoadSchemas each rebuild one branch of ItemTreeView from
' a new ServerDataDC context, tag each node with its entity, and can expand the branch and
' reselect a node by its text. On closing, the queue branch is scanned for a ReportSort of 99. If
' none is found and the user agrees, closing is cancelled and the queue editor is prefilled to add
' one.
Namespace BrateNo
Partial Public Class eRecordingManagementForm
    Inherits BratenoFormTemplate

    Private Sub eRecordingManagementForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Ensure that there is a Queue with a Task Sort of 99 exists
        ' This is REQUIRED for specific system functions within eRecording

        ' Check that we have ANY queue with a Sort Order of 99
        Dim t99Exists As Boolean = False
        ' Nodes(0) is read as the queues branch that LoadTasks fills, so every child's Tag must be
        ' a WorkflowTask or the cast fails.
        For Each t As TreeNode In ItemTreeView.Nodes(0).Nodes
            t99Exists = t99Exists Or CType(t.Tag, WorkflowTask).ReportSort = 99
            If t99Exists Then Exit For
        Next

        ' If the user answers No, the form closes without the queue.
        If Not t99Exists Then
            ' If we don't have any queues with a SortOrder = 99 give the user an option to create one and return to the Queue Form
            If MessageBox.Show("A recording queue with a sort order of 99 is required for workflow to function properly.  This queue cannot be found.  Would you like to create it before closing?", "Critical Queue Missing", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                GradientCaption1.Text = "Queues"
                TaskTabControl.SelectedTabPage = TaskActionItemsTabPage
                NodesTabControl.SelectedTabPage = TaskTabPage

                ' Clearing the Tag, captioning the button "Add" and hiding Delete set the editor
                ' up for a new queue rather than an existing one.
                TaskSaveButton.Tag = Nothing
                StatusLabel.Text = ""
                ' Cancelling the close keeps the form open so the prefilled queue can be saved.
                e.Cancel = True
                TaskNameTextBox.Text = ""
                TaskSortTextBox.Text = "99"
                TaskGroupTextBox.Text = ""
                UncheckListViewItems(TaskActionItemsListView)
                UncheckListViewItems(TaskStepsListView)
                TaskSaveButton.Text = "Add"
                TaskDeleteButton.Visible = False
                ' Only these two steps are checked by default, matched by exact item text.
                For Each t As ListViewItem In TaskStepsListView.Items
                    If t.Text = "Create eRecording Receipt" Or t.Text = "Finalize Acceptance/Rejection" Then
                        t.Checked = True
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub eRecordingManagementForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        StatusLabel.Text = ""

        ' Load the QUEUES
        LoadTasks()

        ' Load the DOCUMENT TYPES
        LoadSchemas()

        ' Load the USERS
        LoadUsers(True)

        ' Load the ACTION ITEMS
        LoadActionItems(True, "")

        ' Load the STEPS
        LoadSteps()

        ' Load the STAMPS
        LoadStamps()

        LoadInstruments()

        ' With the headers hidden, pages can only be switched from code, such as the closing
        ' handler choosing TaskTabPage.
        NodesTabControl.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        NodesTabControl.SelectedTabPageIndex = 0

        ' Select the Task Queues node
        ItemTreeView.SelectedNode = ItemTreeView.Nodes(0)
        ' The empty entry with value -1 acts as the blank choice; each load appends these three
        ' entries to _actionItemTypes.
        _actionItemTypes.Add(New ActionItemType("", -1))
        _actionItemTypes.Add(New ActionItemType("All Documents", 1))
        _actionItemTypes.Add(New ActionItemType("Only Docs with Helpers", 2))
        ActionItemTypeComboBox.DataSource = _actionItemTypes
    End Sub


    ''' <summary>
    ''' Clears and refills the queue branch and both task list views, holding redraws between
    ''' BeginUpdate and EndUpdate.
    ''' </summary>
    Private Sub LoadTasks(Optional ByVal shouldExpand As Boolean = True, Optional selectTask As String = "", Optional ByVal open As Boolean = False)
        Dim queuesNode As TreeNode = ItemTreeView.Nodes("TaskNode")
        Dim tasks As List(Of WorkflowTask)
        ItemTreeView.BeginUpdate()
        queuesNode.Nodes.Clear()
        SchemaTasksListView.BeginUpdate()
        SchemaTasksListView.Items.Clear()
        UserTasksListView.BeginUpdate()
        UserTasksListView.Items.Clear()
        Using DB As New ServerDataDC
            With DB
                ' Only Type 2 tasks are read, sorted by ReportSort, so a 99 queue follows lower
                ' sorts such as 10 or 20.
                tasks = (From ws In .WorkflowTasks Where ws.Type = 2 Order By ws.ReportSort).ToList
                For Each task As WorkflowTask In tasks
                    Dim n As New TreeNode
                    n.Text = task.TaskName
                    n.Tag = task
                    n.ImageKey = "task"
                    n.SelectedImageKey = "task"
                    queuesNode.Nodes.Add(n)
                    Dim t As New ListViewItem
                    t.Text = task.TaskName
                    t.Tag = task
                    SchemaTasksListView.Items.Add(t)
                    ' A ListViewItem can belong to only one ListView, so the second list gets a
                    ' clone of the item.
                    UserTasksListView.Items.Add(t.Clone)
                Next
            End With

        End Using
        If shouldExpand Then
            queuesNode.Expand()
        End If
        UserTasksListView.EndUpdate()
        SchemaTasksListView.EndUpdate()
        ItemTreeView.EndUpdate()
        ' An empty name skips selection; otherwise the branch node's own text is tried first, then
        ' the first child whose text matches.
        If selectTask <> "" Then
            ItemTreeView.Select()
            If queuesNode.Text = selectTask Then
                ItemTreeView.SelectedNode = queuesNode
            Else
                For Each n As TreeNode In queuesNode.Nodes
                    If n.Text = selectTask Then
                        ItemTreeView.SelectedNode = n
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists only schemas linked through WorkflowSchemaTasks to at least one Type 2 task, ordered
    ''' by name, so a schema with no such task is left out of the tree.
    ''' </summary>
    Private Sub LoadSchemas(Optional ByVal shouldExpand As Boolean = True, Optional ByVal selectSchema As String = "")
        Dim schemasNode As TreeNode = ItemTreeView.Nodes("SchemaNode")
        ItemTreeView.BeginUpdate()
        schemasNode.Nodes.Clear()
        Using DB As New ServerDataDC
            With DB
                Dim schemas = (From ws In .WorkflowSchemas Where (From wst In .WorkflowSchemaTasks Join wt In .WorkflowTasks On wst.TaskID Equals wt.TaskID Where wt.Type = 2 And wst.SchemaID = ws.SchemaID).Any Order By ws.SchemaName Select ws).ToList
                For Each schema As WorkflowSchema In schemas
                    Dim n As New TreeNode
                    n.Text = schema.SchemaName
                    n.Tag = schema
                    n.ImageKey = "schema"
                    n.SelectedImageKey = "schema"
                    schemasNode.Nodes.Add(n)
                Next
            End With
        End Using
        If shouldExpand Then
            schemasNode.Expand()
        End If

        ItemTreeView.EndUpdate()
        ' Selection follows the same rules as in LoadTasks: branch node first, then the first
        ' matching child.
        If selectSchema <> "" Then
            ItemTreeView.Select()
            If schemasNode.Text = selectSchema Then
                ItemTreeView.SelectedNode = schemasNode
            Else
                For Each n As TreeNode In schemasNode.Nodes
                    If n.Text = selectSchema Then
                        ItemTreeView.SelectedNode = n
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
End Class
End Namespace
