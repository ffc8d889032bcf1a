Imports Atalasoft.Imaging.WIA
Imports Scan2PDFModule
Imports Atalasoft.Imaging
Imports System.Linq
Imports DevExpress.XtraEditors
Imports System.Collections.Generic
Imports DevExpress.XtraGrid.Columns
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports System.Drawing
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.Linq
Imports System.ServiceModel
Imports BrateNo.BrateNoUserControlLibrary
Imports BrateNo.Services.eRecording

Namespace BrateNo
Partial Public Class eRecordingManagementForm
    Inherits BratenoFormTemplate

#Region " Task - RecordingSteps Management "


#Region "Workflow Task Saving"

    Private Sub TaskSaveButton_Click(sender As Object, e As EventArgs) Handles TaskSaveButton.Click

        ' The Tag holds the queue being edited. Nothing means a new queue is being created.
        Dim wft As WorkflowTask = TaskSaveButton.Tag
        Dim message As String = ValidateTask(wft)
        ' An empty message means the entries passed validation.
        If message <> "" Then
            MessageBox.Show(message, "Problem with Saving Queue")
            Exit Sub
        End If

        If IsSortUsed(wft, CInt(TaskSortTextBox.Text)) Then
            MessageBox.Show("Another queue is already assigned to sort order: " + TaskSortTextBox.Text + ".", "Sort in Use")
            TaskSortTextBox.Focus()
            Exit Sub
        End If

        If wft IsNot Nothing Then

            Using dc As New ServerDataDC
                ' Reload the queue in this context so the property changes below are tracked and
                ' saved. If the row is gone, nothing is saved and no message is shown.
                Dim wft2 = (From wt In dc.WorkflowTasks Where wt.TaskID = wft.TaskID).FirstOrDefault
                If wft2 Is Nothing Then Exit Sub

                'Update all the properties
                wft2.TaskName = TaskNameTextBox.Text
                wft2.Group = CInt(TaskGroupTextBox.Text)
                wft2.ReportSort = CInt(TaskSortTextBox.Text)


                'Update the ActionItems
                'Create a list of the TaskActionItems so that we can remove any that don't show up in the list

                Dim tLst As List(Of WorkflowTaskActionItem) = (From wtai In dc.WorkflowTaskActionItems Where wtai.TaskID = wft2.TaskID).ToList

                'Save the ActionItems
                For Each li As ListViewItem In TaskActionItemsListView.Items
                    If li.Checked Then
                        Dim ai As ActionItem = li.Tag

                        'Check to see if the item exists
                        If tLst.Any(Function(tai) tai.ActionItemID = ai.ID) = False Then
                            Dim wtai As New WorkflowTaskActionItem
                            wtai.TaskID = wft2.TaskID
                            wtai.ActionItemID = ai.ID
                            dc.WorkflowTaskActionItems.InsertOnSubmit(wtai)

                            'Else we found it... so we don't need to 'remove' it from the db, so remove it from tlst
                        Else
                            ' Taking the row out of tLst keeps it from being deleted in the loop
                            ' below.
                            tLst.Remove(tLst.First(Function(tai) tai.ActionItemID = ai.ID))
                        End If
                    End If
                Next

                'Remove any that weren't checked.
                For Each tai In tLst
                    dc.WorkflowTaskActionItems.DeleteOnSubmit(tai)
                Next

                'Update the Steps.
                'Create a list of the TaskSteps so that we can remove any that don't show up in the list

                Dim sLst As List(Of WorkflowTaskStep) = (From wts In dc.WorkflowTaskSteps Where wts.WorkflowTaskID = wft2.TaskID).ToList

                'Save the Steps
                For Each li As ListViewItem In TaskStepsListView.Items
                    ' Each item's Tag must be a WorkflowStep, or this assignment fails.
                    Dim st As WorkflowStep = li.Tag
                    If li.Checked Then
                        'Check to see if the item exists
                        If sLst.Any(Function(tst) tst.WorkflowStepID = st.ID) = False Then
                            Dim wts As New WorkflowTaskStep
                            wts.WorkflowTaskID = wft2.TaskID
                            wts.WorkflowStepID = st.ID
                            dc.WorkflowTaskSteps.InsertOnSubmit(wts)
                        Else
                            sLst.Remove(sLst.First(Function(wts) wts.WorkflowStepID = st.ID))
                        End If
                    End If
                Next

                'Remove any that weren't checked.
                For Each wts In sLst
                    dc.WorkflowTaskSteps.DeleteOnSubmit(wts)
                Next

                Dim uLst As List(Of UserWorkflowTask) = (From uwt In dc.UserWorkflowTasks Where uwt.TaskID = wft2.TaskID).ToList

                'Save the Users
                For Each li As ListViewItem In TaskUsersListView.Items
                    Dim u As User = li.Tag
                    If li.Checked Then
                        'Check to see if the item exists
                        If uLst.Any(Function(tu) tu.UserID = u.UserID) = False Then
                            Dim uwt As New UserWorkflowTask
                            uwt.UserID = u.UserID
                            ' wft.TaskID equals wft2.TaskID here, because wft2 was looked up by
                            ' that ID.
                            uwt.TaskID = wft.TaskID
                            ' This is only True when the user has no type 2 queue marked as the
                            ' default. The query reads the database, not pending inserts, so it
                            ' only sees existing assignments.
                            uwt.DefaultView = Not (From uwts In dc.UserWorkflowTasks
                                                  Join wts In dc.WorkflowTasks On uwts.TaskID Equals wts.TaskID
                                                  Where uwts.UserID = u.UserID And wts.Type = 2 And uwts.DefaultView Select uwts).Any()

                            dc.UserWorkflowTasks.InsertOnSubmit(uwt)
                        Else
                            'OK Not be inserted so remove it from the list so t doesn't get deleted.
                            uLst.Remove(uLst.First(Function(tu) tu.UserID = u.UserID))
                        End If
                    End If
                Next

                'Remove any that weren't checked.
                For Each uwt In uLst
                    dc.UserWorkflowTasks.DeleteOnSubmit(uwt)
                Next

                ' All the inserts and deletes for action items, steps and users are sent in this
                ' one call.
                dc.SubmitChanges()
                ' Reopen from the reloaded entity so the form shows the saved values.
                wft = wft2
            End Using

        Else
            'This is a new Task, now we need to insert it
            Using dc As New ServerDataDC
                Dim nwft As New WorkflowTask
                ' This is the same type value the default-view check filters on, so new queues
                ' count toward that check.
                nwft.Type = 2
                nwft.TaskName = TaskNameTextBox.Text
                nwft.Group = CInt(TaskGroupTextBox.Text)
                nwft.ReportSort = CInt(TaskSortTextBox.Text)
                dc.WorkflowTasks.InsertOnSubmit(nwft)
                ' This first submit assigns nwft.TaskID, which the child rows below need. If the
                ' second submit fails, the queue stays saved without its items.
                dc.SubmitChanges()
                'OK Now we have an ID for the task so lets save it's items to the database

                'Save the ActionItems
                For Each li As ListViewItem In TaskActionItemsListView.Items
                    If li.Checked Then
                        Dim asi As New WorkflowTaskActionItem
                        asi.TaskID = nwft.TaskID
                        asi.ActionItemID = CType(li.Tag, ActionItem).ID
                        dc.WorkflowTaskActionItems.InsertOnSubmit(asi)
                    End If
                Next

                'Save the Steps
                For Each li As ListViewItem In TaskStepsListView.Items
                    If li.Checked Then
                        Dim st As New WorkflowTaskStep
                        st.WorkflowTaskID = nwft.TaskID
                        st.WorkflowStepID = CType(li.Tag, WorkflowStep).ID
                        dc.WorkflowTaskSteps.InsertOnSubmit(st)
                    End If
                Next

                'Save the Users
                For Each li As ListViewItem In TaskUsersListView.Items
                    If li.Checked Then
                        Dim u As User = li.Tag
                        Dim uwt As New UserWorkflowTask
                        uwt.UserID = u.UserID
                        uwt.TaskID = nwft.TaskID
                        ' The new queue has no user rows yet, so this only checks the user's other
                        ' type 2 queues.
                        uwt.DefaultView = Not (From us In dc.UserWorkflowTasks
                                                Join wt In dc.WorkflowTasks On us.TaskID Equals wt.TaskID
                                                Where us.UserID = u.UserID And wt.Type = 2 And us.DefaultView Select us).Any

                        dc.UserWorkflowTasks.InsertOnSubmit(uwt)
                    End If
                Next

                dc.SubmitChanges()
                wft = nwft
            End Using

        End If

        ' Reload the queue list so it includes the saved name and sort order.
        LoadTasks(True, TaskNameTextBox.Text, False)
        OpenTask(FormState.Edit, wft)
        StatusLabel.Text = "Queue Saved."
    End Sub


    ''' <summary>
    ''' Only the first QC step found for the step's action items is used. Changes are queued on dc
    ''' and are not submitted here, so the caller must call SubmitChanges.
    ''' </summary>
    Private Sub ReCreateOrDeleteQCSteps(dc As ServerDataDC, ByVal WorkflowTaskID As Integer, ByVal stepID As Integer)
        Dim qcs As QCStep = (From s In dc.QCSteps Join ca In dc.WorkflowStepActionItems On ca.ID Equals s.WorkflowStepActionItemID Where ca.WorkflowStepID = stepID Select s).FirstOrDefault

        If qcs IsNot Nothing Then
            'Now create or delete the qcTask
            Dim qct As QCTask = (From q In dc.QCTasks Where q.InvoiceID = WorkflowTaskID And q.QCStepID = qcs.ID).FirstOrDefault
            ' Only create a QC task when none exists, so repeated calls don't add duplicates.
            If qct Is Nothing Then
                qct = New QCTask
                qct.Completed = False
                ' InvoiceID is set to the task ID so the lookup above finds this row next time.
                qct.InvoiceID = WorkflowTaskID
                qct.QCStepID = qcs.ID
                qct.WorkflowTaskID = WorkflowTaskID
                dc.QCTasks.InsertOnSubmit(qct)
            End If
        Else
            'Now create or delete the qcTask
            Dim qct As QCTask = (From q In dc.QCTasks Where q.InvoiceID = WorkflowTaskID And q.QCStepID = qcs.ID).FirstOrDefault
            If qct IsNot Nothing Then
                dc.QCTasks.DeleteOnSubmit(qct)
            End If

        End If
    End Sub

#End Region

#End Region

End Class
End Namespace
