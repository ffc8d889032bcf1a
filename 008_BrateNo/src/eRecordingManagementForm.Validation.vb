' Validation and deletion logic for the queue editor, where a queue is a WorkflowTask row. The two
' IsSortUsed overloads check whether a sort value is already taken in the database. ValidateTask
' returns the first error message it finds, or an empty string when the input is valid, and moves
' focus or the tab to the control at fault. ValidateSchema does the same kind of check but returns
' only a Boolean. Every database call opens its own ServerDataDC and disposes it when the Using
' block ends.
Imports BrateNo.Common

Namespace BrateNo
Partial Public Class eRecordingManagementForm
    Inherits BrateNoFormTemplate

#Region "Task Functions"
    Private Function IsSortUsed(ByVal task As WorkflowTask, ByVal sortCandidate As Integer) As Boolean
        ' A Nothing task gives -1, so an unsaved task is compared with every row whose TaskID is
        ' not -1. Only tasks with Type 2 count as clashes.
        Dim currentID As Integer = If(task Is Nothing, -1, task.TaskID)

        Using db As New ServerDataDC
            Return (From wt In db.WorkflowTasks Where wt.TaskID <> currentID And wt.ReportSort = sortCandidate And wt.Type = 2).Any
        End Using
    End Function

    Private Function IsSortUsed(ByVal currentActionItem As ActionItem, ByVal sortCandidate As Integer) As Boolean
        ' Same exclusion rule as the task overload, but the check covers all action items with no
        ' type filter.
        Dim currentID As Integer = If(currentActionItem Is Nothing, -1, currentActionItem.ID)

        Using db As New ServerDataDC
            Return (From ai In db.ActionItems Where ai.ID <> currentID And ai.Sort = sortCandidate).Any
        End Using
    End Function

    ''' <summary>
    ''' Checks that user has entered all required data in the task summary and that at least one action item and one step is assigned to the task
    ''' </summary>
    Private Function ValidateTask(ByVal currentTask As WorkflowTask) As String
        ' The saved task's ID is later used to leave its own step rows out of the
        ' receipt-uniqueness query.
        Dim currentID As Integer = If(currentTask Is Nothing, -1, currentTask.TaskID)
        ' Only the name is trimmed. A sort or group made only of spaces passes these checks.
        If TaskNameTextBox.Text.Trim = "" Then
            TaskNameTextBox.Focus()
            Return "Please enter name, sort, and group before saving queue information."
        End If

        If TaskSortTextBox.Text = "" Then
            TaskSortTextBox.Focus()
            Return "Please enter name, sort, and group before saving queue information."
        End If

        If TaskGroupTextBox.Text = "" Then
            TaskGroupTextBox.Focus()
            Return "Please enter name, sort, and group before saving queue information."
        End If

        Dim itemChecked As Boolean = False
        ' The first checked action item ends the scan.
        For Each li As ListViewItem In TaskActionItemsListView.Items
            If li.Checked Then
                itemChecked = True
                Exit For
            End If
        Next
        If Not itemChecked Then
            TaskTabControl.SelectedTabPage = TaskActionItemsTabPage
            Return "Please select at least one action item before saving."
        End If

        Dim hasCreateReceipt As Boolean = False
        Dim hasFinalizeAcceptance As Boolean = False
        Dim hasMoveNextQuque As Boolean = False

        ' Steps are matched by the exact display text of the list item, so renaming a step in the
        ' list changes which flag gets set.
        For Each li As ListViewItem In TaskStepsListView.Items
            If li.Checked AndAlso li.Text = "Create eRecording Receipt" Then
                hasCreateReceipt = True
            ElseIf li.Checked AndAlso li.Text = "Move To Next Queue" Then
                hasMoveNextQuque = True
            ElseIf li.Checked AndAlso li.Text = "Finalize Acceptance/Rejection" Then
                hasFinalizeAcceptance = True
            End If
        Next
        If hasCreateReceipt Then
            Dim createReceiptChecked As Boolean = False
            Using db As New ServerDataDC
                ' This join finds the 'Create eRecording Receipt' step on any other task and so
                ' keeps that step on one queue only.
                createReceiptChecked = (From wts In db.WorkflowTaskSteps Join ws In db.WorkflowSteps On wts.WorkflowStepID Equals ws.ID
                                            Where wts.WorkflowTaskID <> currentID And ws.Name = "Create eRecording Receipt").Any
            End Using

            If createReceiptChecked Then
                TaskTabControl.SelectedTabPage = TaskStepsTabPage
                Return "Another queue has already been assigned the 'Create eRecording Receipt' step.  Only one task may have this step."
            End If

            If hasMoveNextQuque Then
                TaskTabControl.SelectedTabPage = TaskStepsTabPage
                Return "A queue may not be have both the 'Move To Next Queue' step and the 'Create eRecording Receipt' step."
            End If

        ElseIf Not hasMoveNextQuque And Not hasCreateReceipt Then
            TaskTabControl.SelectedTabPage = TaskStepsTabPage
            Return "A queue must either have a step to 'Move to Next Queue' or 'Create eRecording Receipt.'"
        End If
        If hasCreateReceipt Then
            ' The sort box is set to "99" before the finalize check below runs, so it stays
            ' changed even when that check returns an error.
            TaskSortTextBox.Text = "99"
        End If
        If hasCreateReceipt And Not hasFinalizeAcceptance Then
            TaskTabControl.SelectedTabPage = TaskStepsTabPage

            Return "If a queue has the 'Create eRecording Receipt' step, it must also have the 'Finalize Acceptance/Rejection' step."
        End If
        If hasFinalizeAcceptance And Not hasCreateReceipt Then
            TaskTabControl.SelectedTabPage = TaskStepsTabPage

            Return "If a queue has the 'Finalize Acceptance/Rejection' step, it must also have the 'Create eRecording Receipt' step."
        End If
        If hasFinalizeAcceptance And hasCreateReceipt And TaskSortTextBox.Text <> "99" Then
            TaskTabControl.SelectedTabPage = TaskStepsTabPage
            TaskSortTextBox.Focus()

            Return "If a queue has the 'Finalize Acceptance/Rejection' and 'Create eRecording Receipt' steps, the sort order must be 99."
        End If
        ' Sort 99 is kept for the receipt queue. For example, with only 'Move To Next Queue'
        ' checked and sort "99", the code reaches this point and returns the error.
        If Not hasFinalizeAcceptance And Not hasCreateReceipt And TaskSortTextBox.Text = "99" Then
            TaskTabControl.SelectedTabPage = TaskStepsTabPage

            Return "If a queue has sort order 99, it must have the 'Finalize Acceptance/Rejection' and 'Create eRecording Receipt' steps."
        End If

        ' An empty string tells the caller that every check passed.
        Return ""
    End Function

    ''' <summary>
    ''' Focus goes to the empty name box, or else to the task list when no task is checked.
    ''' </summary>
    Private Function ValidateSchema() As Boolean
        If SchemaNameTextBox.Text.Trim = "" Then
            SchemaNameTextBox.Focus()
            Return False
        End If

        For Each li As ListViewItem In SchemaTasksListView.Items
            If li.Checked Then Return True
        Next
        SchemaTasksListView.Focus()
        Return False
    End Function


    Private Sub TaskDeleteButton_Click(sender As Object, e As EventArgs) Handles TaskDeleteButton.Click
        ' The task being edited is read from the save button's Tag, which OpenTask is expected to
        ' have set.
        Dim taskToDelete As WorkflowTask = CType(TaskSaveButton.Tag, WorkflowTask)
        Using db As New ServerDataDC

            Dim taskToDeleteFromDB As WorkflowTask = (From wt In db.WorkflowTasks Where wt.TaskID = taskToDelete.TaskID).FirstOrDefault
            ' Linked action items and steps are queued for deletion first, before the task row
            ' itself.
            Dim actionItemsForTask As List(Of WorkflowTaskActionItem) = (From wtai In db.WorkflowTaskActionItems Where wtai.TaskID = taskToDeleteFromDB.TaskID).ToList
            For Each actionItem As WorkflowTaskActionItem In actionItemsForTask
                db.WorkflowTaskActionItems.DeleteOnSubmit(actionItem)
            Next
            Dim stepsForTask As List(Of WorkflowTaskStep) = (From wts In db.WorkflowTaskSteps Where wts.WorkflowTaskID = taskToDeleteFromDB.TaskID).ToList
            For Each [step] As WorkflowTaskStep In stepsForTask
                db.WorkflowTaskSteps.DeleteOnSubmit([step])
            Next
            Dim userWorkflowTasks As List(Of UserWorkflowTask) = (From uwt In db.UserWorkflowTasks Where uwt.TaskID = taskToDelete.TaskID).ToList

            For Each uwt As UserWorkflowTask In userWorkflowTasks
                db.UserWorkflowTasks.DeleteOnSubmit(uwt)
            Next

            db.WorkflowTasks.DeleteOnSubmit(taskToDeleteFromDB)
            ' One SubmitChanges sends every queued delete together.
            db.SubmitChanges()

        End Using

        ' The queue list is reloaded and the editor goes back to Add mode, so the deleted task is
        ' no longer shown.
        LoadTasks(True, "Queues", False)
        OpenTask(FormState.Add, Nothing)
        StatusLabel.Text = "Queue Deleted."

    End Sub

#End Region
End Class
End Namespace
