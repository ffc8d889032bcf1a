' Fills the form's navigation tree and task lists from the server data context, and opens the
' queue editor from tree clicks. Each loader clears its controls between BeginUpdate and
' EndUpdate, queries active rows in display order, and stores each entity in the item's Tag so
' click handlers and editors can read it back. The node-click handler chooses an editor from the
' node's level and caption. OpenTask reads TaskStepsListView items, so LoadSteps must have filled
' that list before a queue is opened.
Imports Atalasoft.Twain
Imports System.IO.Path
Imports BrateNo.Records

Namespace BrateNo
Partial Class eRecordingManagementForm
    Inherits BratenoFormTemplate

#Region "Methods"

    ''' <summary>
    ''' Lists each eligible user twice, as a child of the tree node keyed "UserNode" and as an item
    ''' in TaskUsersListView, with the same User object in both Tags. The tree must already contain
    ''' a root node with that key.
    ''' </summary>
    Private Sub LoadUsers(Optional shouldExpand As Boolean = True)
        Dim UserNode As TreeNode = ItemTreeView.Nodes("UserNode")
        Dim TaskUserNode As TreeNode
        Dim li As ListViewItem

        ItemTreeView.BeginUpdate()
        TaskUsersListView.BeginUpdate()
        UserNode.Nodes.Clear()
        TaskUsersListView.Items.Clear()

        Using dc As New ServerDataDC

            ' Keeps active users whose SystemUser is null or false and who hold at least one role
            ' granting the "er_access" key. ToList runs the query before the data context is
            ' disposed.
            Dim users = (From u In dc.Users
                         Where (u.Active And (u.SystemUser Is Nothing OrElse Not u.SystemUser.Value)) And
                               (From ur In dc.UserRoles
                                Join rk In dc.RoleKeys On ur.RoleID Equals rk.RoleID
                                Where ur.UserID = u.UserID And
                                      rk.KeyID = "er_access").Any
                         Order By u.UserName).ToList

            For Each user As User In users
                TaskUserNode = New TreeNode
                TaskUserNode.Text = user.UserName
                TaskUserNode.Tag = user
                TaskUserNode.ImageKey = "user"
                TaskUserNode.SelectedImageKey = "user"
                UserNode.Nodes.Add(TaskUserNode)
                li = New ListViewItem
                li.Text = user.UserName
                li.Tag = user
                TaskUsersListView.Items.Add(li)
            Next

        End Using

        ' Expanding before EndUpdate means the tree repaints only once.
        If shouldExpand Then
            UserNode.Expand()
        End If

        TaskUsersListView.EndUpdate()
        ItemTreeView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Rebuilds the action item branch and the task's action item list in Sort order.
    ''' selectActionItem is compared against caption text, not against an ID.
    ''' </summary>
    Private Sub LoadActionItems(Optional shouldExpand As Boolean = True, Optional selectActionItem As String = "")

        Dim ActionItemNode As TreeNode = ItemTreeView.Nodes("ActionItemNode")

        ItemTreeView.BeginUpdate()
        TaskActionItemsListView.BeginUpdate()
        ActionItemNode.Nodes.Clear()
        TaskActionItemsListView.Items.Clear()

        Using dc As New ServerDataDC
            Dim actionItems = (From ai In dc.ActionItems
                               Where ai.Active
                               Order By ai.Sort).ToList
            Dim actionItemListItem As ListViewItem
            Dim actionItemTreeNode As TreeNode

            For Each actionItem In actionItems
                actionItemTreeNode = New TreeNode
                actionItemTreeNode.Text = actionItem.Title
                actionItemTreeNode.Tag = actionItem
                actionItemTreeNode.ImageKey = "actionitem"
                actionItemTreeNode.SelectedImageKey = "actionitem"
                ActionItemNode.Nodes.Add(actionItemTreeNode)
                actionItemListItem = New ListViewItem
                actionItemListItem.Text = actionItem.Title
                actionItemListItem.Tag = actionItem
                TaskActionItemsListView.Items.Add(actionItemListItem)
            Next
        End Using

        If shouldExpand Then
            ActionItemNode.Expand()
        End If

        TaskActionItemsListView.EndUpdate()
        ItemTreeView.EndUpdate()

        'Select Action Item
        If selectActionItem <> "" Then
            ItemTreeView.Select() 'Make focus on node so it will appear selected
            ' The root node is selected if its caption matches. Otherwise the first child with
            ' matching text is selected and the search stops there. If nothing matches, the
            ' current selection is left unchanged.
            If ActionItemNode.Text = selectActionItem Then
                ItemTreeView.SelectedNode = ActionItemNode
            Else
                For Each treeNode As TreeNode In ActionItemNode.Nodes
                    If treeNode.Text = selectActionItem Then
                        ItemTreeView.SelectedNode = treeNode
                        Exit Sub
                    End If
                Next treeNode
            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills only the steps list view; steps do not appear in the navigation tree.
    ''' </summary>
    Private Sub LoadSteps()

        TaskStepsListView.BeginUpdate()
        TaskStepsListView.Items.Clear()

        Using dc As New ServerDataDC
            Dim steps = (From s In dc.WorkflowSteps
                         Where s.Active
                         Order By s.Sort).ToList
            Dim stepsTreeNode As TreeNode
            Dim stepsListItem As ListViewItem

            For Each wfstep In steps
                stepsTreeNode = New TreeNode
                stepsListItem = New ListViewItem
                stepsListItem.Text = wfstep.Name
                stepsListItem.Tag = wfstep
                TaskStepsListView.Items.Add(stepsListItem)

            Next
        End Using

        TaskStepsListView.EndUpdate()

    End Sub

    Private Sub LoadStamps()

        UserStampsListView.BeginUpdate()
        UserStampsListView.Items.Clear()

        ' Stamps are read from a Labels folder beneath the resource_path option, joined with a
        ' literal backslash.
        Dim stampPath = AppOptions.GetOption("resource_path") + "\Labels"
        Dim stampListItem As ListViewItem

        'The resource path must be reasonably set to this point. It would have been tested upon starting the application
        If Not IO.Directory.Exists(stampPath) Then
            ' On a missing folder the list stays empty, and EndUpdate below still runs.
            MessageBox.Show("User Stamps cannot be loaded.  Please verify the resource path in Global Options is valid.", "Invalid Resource Path", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim stampFiles = IO.Directory.GetFiles(stampPath)

            For Each file As String In stampFiles
                ' EndsWith here is case-sensitive, so a file named "A.XML" is skipped. Items carry
                ' only the file name and no Tag.
                If GetFileName(file).EndsWith(".xml") Then
                    stampListItem = New ListViewItem
                    stampListItem.Text = GetFileName(file)
                    UserStampsListView.Items.Add(stampListItem)
                End If
            Next

        End If

        UserStampsListView.EndUpdate()

    End Sub

    Private Sub LoadInstruments()

        SchemaInstrumentsListView.BeginUpdate()
        SchemaInstrumentsListView.Items.Clear()

        Using dc As New ServerDataDC
            ' Only active instruments flagged for eRecording are shown, ordered by name.
            Dim instruments = (From i In dc.Instruments
                               Where i.Active = True And i.eRecord
                               Order By i.Name).ToList
            Dim instrumentLI As ListViewItem

            For Each i In instruments
                instrumentLI = New ListViewItem
                instrumentLI.Text = i.Name
                instrumentLI.Tag = i
                SchemaInstrumentsListView.Items.Add(instrumentLI)
            Next
        End Using

        SchemaInstrumentsListView.EndUpdate()

    End Sub

#End Region

#Region "Events"

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub ItemTreeView_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles ItemTreeView.NodeMouseClick

        ' Level 1 nodes are entries under a category root: the editor is chosen by the parent's
        ' caption and receives the Tag entity. Level 0 is the category root itself and opens a
        ' blank editor, except Users, which opens in the Disabled state. Deeper nodes and unknown
        ' captions do nothing.
        If e.Node.Level = 1 Then
            Select Case e.Node.Parent.Text
                Case "Queues"
                    OpenTask(FormState.Edit, e.Node.Tag)
                Case "Schemas"
                    OpenSchema(FormState.Edit, e.Node.Tag)
                Case "Users"
                    OpenUser(FormState.Edit, e.Node.Tag)
                Case "Action Items"
                    OpenActionItems(FormState.Edit, e.Node.Tag)
            End Select
        ElseIf e.Node.Level = 0 Then
            Select Case e.Node.Text
                Case "Queues"
                    OpenTask(FormState.Add)
                Case "Schemas"
                    OpenSchema(FormState.Add, Nothing)
                Case "Users"
                    OpenUser(FormState.Disabled, Nothing)
                Case "Action Items"
                    OpenActionItems(FormState.Add, Nothing)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Shows the Queues tab for the given task and stores it on the save button's Tag, which is
    ''' Nothing when adding.
    ''' </summary>
    Private Sub OpenTask(state As FormState, Optional task As WorkflowTask = Nothing)

        GradientCaption1.Text = "Queues"
        NodesTabControl.SelectedTabPage = TaskTabPage
        TaskSaveButton.Tag = task
        StatusLabel.Text = ""

        TaskSortTextBox.Enabled = True

        ' Edit mode requires a task; passing Nothing here would throw at task.TaskName.
        If state = FormState.Edit Then
            TaskNameTextBox.Text = task.TaskName
            TaskSortTextBox.Text = CStr(task.ReportSort)
            TaskGroupTextBox.Text = CStr(task.Group)
            TaskSaveButton.Text = "Update"

            ' These calls set the check marks in the three task lists from the task's ID.
            CheckActionItems(task.TaskID)
            CheckSteps(task.TaskID)
            CheckTaskUsers(task.TaskID)

            TaskDeleteButton.Visible = True
            ' Delete is shown but disabled while any WorkflowSchemaTasks row still references this
            ' task.
            Using dc As New ServerDataDC
                TaskDeleteButton.Enabled = Not (From wst In dc.WorkflowSchemaTasks
                                                Where wst.TaskID = task.TaskID).Any
            End Using

            ' The sort box is locked only when the sort is 99 and the "Create eRecording Receipt"
            ' step is checked. For example, sort 99 with that step checked disables the box, while
            ' sort 98 leaves it enabled from the earlier line. This relies on CheckSteps having
            ' already set the checks.
            If TaskSortTextBox.Text = "99" Then
                Dim li As ListViewItem
                For Each li In TaskStepsListView.Items
                    If li.Text = "Create eRecording Receipt" And li.Checked = True Then
                        TaskSortTextBox.Enabled = False
                    End If
                Next
            End If

        Else

            ' Every state other than Edit clears the fields and unchecks all three lists, so no
            ' marks carry over from a previously opened task.
            TaskNameTextBox.Text = ""
            TaskSortTextBox.Text = ""
            TaskGroupTextBox.Text = ""

            UncheckListViewItems(TaskActionItemsListView)
            UncheckListViewItems(TaskStepsListView)
            UncheckListViewItems(TaskUsersListView)

            TaskSaveButton.Text = "Add"
            TaskDeleteButton.Visible = False

        End If

        ' Each call, in any state, returns to the action items sub-tab.
        TaskTabControl.SelectedTabPage = TaskActionItemsTabPage

    End Sub


#End Region

End Class
End Namespace
