' Syncs the user editor's task and stamp checklists with what the database holds for one user, and
' fills the action item editor for adding or updating. Each loader opens its own short-lived
' ServerDataDC and reads it inside a Using block. A user id of -1 means no user is selected, so
' both checklists are simply cleared. The selected action item is kept in the save button's Tag
' for later handlers.
Imports System.Windows.Forms.ListView
Imports BrateNo.AscendDataModule
Imports Ascend.Windows.Controls
Imports Services

Namespace BrateNo
Partial Public Class eRecordingManagementForm
    Inherits BratenoFormTemplate

#Region " Declarations "

#End Region

#Region " Users "

    Private Sub CheckUserTasks(userId As Integer)

        If userId = -1 Then
            UncheckListViewItems(UserTasksListView)
        Else

            Using Context = New ServerDataDC

                ' Only tasks whose workflow task has Type 2 count. Null TaskIDs are dropped here,
                ' so the later CInt always gets a value.
                Dim tasks = (From uwt In Context.UserWorkflowTasks
                             Join wt In Context.WorkflowTasks On uwt.TaskID Equals wt.TaskID
                             Where uwt.UserID = userId And uwt.TaskID IsNot Nothing And wt.Type = 2
                             Select uwt Distinct).ToList

                Dim defaultView = tasks.Where(Function(task) task.DefaultView = True).FirstOrDefault

                Dim taskIds As List(Of Integer) = (From task In tasks Select CInt(task.TaskID)).ToList

                For Each lvi As ListViewItem In UserTasksListView.Items
                    ' Assumes every item's Tag holds a WorkflowTask; items are matched on TaskID,
                    ' not on their text.
                    Dim taskId As Integer = CType(lvi.Tag, WorkflowTask).TaskID
                    lvi.Checked = taskIds.Contains(taskId)
                Next

                ' With no default, the Tag becomes -1 but SelectedValue keeps whatever it showed
                ' before.
                If defaultView Is Nothing Then
                    UserDefaultViewComboBox.Tag = -1
                Else
                    UserDefaultViewComboBox.SelectedValue = defaultView.TaskID
                    UserDefaultViewComboBox.Tag = defaultView.TaskID
                End If

            End Using

        End If

    End Sub

    Private Sub CheckUserStamps(userId As Integer)

        If userId = -1 Then
            UncheckListViewItems(UserStampsListView)
        Else

            Using Context As New ServerDataDC

                Dim userStamps = (From us In Context.UserStamps
                                  Where us.UserID = userId Select us.Filename).ToList

                For Each item As ListViewItem In UserStampsListView.Items
                    ' Stamps are matched by comparing the item text to the stored filename, using
                    ' exact string equality.
                    item.Checked = userStamps.Contains(item.Text)
                Next

            End Using

        End If

    End Sub

#End Region

    Private Sub OpenActionItems(state As FormState, Optional item As ActionItem = Nothing)
        GradientCaption1.Text = "Action Items"
        NodesTabControl.SelectedTabPage = ActionItemTabPage
        ' In Add mode, item is Nothing, so the Tag is cleared.
        ActionItemSaveButton.Tag = item
        StatusLabel.Text = ""
        If state = FormState.Add Then
            ActionItemNameTextBox.Text = ""
            ActionItemSortTextBox.Text = ""
            ActionItemTypeComboBox.SelectedValue = -1
            ActionItemSaveButton.Text = "Add"
            ActionItemDeleteButton.Visible = False
        Else
            ' Update mode needs a non-null item, or this line throws.
            ActionItemNameTextBox.Text = item.Title
            ActionItemSortTextBox.Text = item.Sort
            ActionItemTypeComboBox.SelectedValue = item.Type
            ActionItemSaveButton.Text = "Update"
            ActionItemDeleteButton.Visible = True
            Using context = New ServerDataDC
                ' Deleting is allowed only when no WorkflowTaskActionItems row refers to this
                ' item.
                ActionItemDeleteButton.Enabled = Not context.WorkflowTaskActionItems.Where(Function(wtai) wtai.ActionItemID = item.ID).Any
            End Using
        End If

    End Sub

#Region " Key Press Events "

    Private Sub ForceNumeric_KeyDown(sender As Object, e As KeyEventArgs) Handles TaskGroupTextBox.KeyDown, TaskSortTextBox.KeyDown, ActionItemSortTextBox.KeyDown
        ' Only top-row digits, keypad digits, Backspace, Delete, Left and Right get through. Every
        ' other key is suppressed.
        e.SuppressKeyPress = Not (((e.KeyValue >= Keys.D0 And e.KeyValue <= Keys.D9) Or (e.KeyValue >= Keys.NumPad0 And e.KeyValue <= Keys.NumPad9)) Or (e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right))
    End Sub

#End Region

End Class
End Namespace
