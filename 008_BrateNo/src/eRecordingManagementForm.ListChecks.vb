' Drives the schema and user editors of the form. Opening a schema or user switches to the
' matching tab page, resets the caption, status text and buttons, and stores the record being
' edited in the save button's Tag. Check helpers then tick the list view items whose tagged
' records are linked to the given schema or task. The database-backed helpers each open their own
' short-lived ServerDataDC. An id of -1 stands for a new record and clears every check without
' querying. The list views must already hold items tagged with the matching entity type before
' these helpers run.
#Region " Imports "

Imports BrateNo.BratenoExternalFactory
Imports BrateNoUtilities
Imports BrateNo.Common
Imports BrateNo.LegalUtil
Imports ERecordingModule
Imports BrateNoControlLibrary
Imports BrateNoNotificationModule
Imports System.Data.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports BrateNo.EmployeeModule


#End Region

Namespace BrateNo
Partial Public Class eRecordingManagementForm
    Inherits BrateNo.BratenoFormTemplate

#Region " Constructors / Event handlers "


#End Region

#Region " Schema Methods "

    ''' <summary>
    ''' In Edit state, schema must not be Nothing, because its name and id are read directly. Any
    ''' other state resets to an empty Add form, and the save button Tag then holds Nothing.
    ''' </summary>
    Private Sub OpenSchema(ByVal state As FormState, Optional ByVal schema As WorkflowSchema = Nothing)
        GradientCaption1.Text = "Schemas"
        NodesTabControl.SelectedTabPage = SchemaTabPage
        SchemaSaveButton.Tag = schema
        StatusLabel.Text = ""

        SchemaTabControl.SelectedTabPage = SchemaTaskTabPage

        Select Case state
            Case FormState.Edit
                SchemaNameTextBox.Text = schema.SchemaName
                SchemaSaveButton.Text = "Update"
                SchemaDeleteButton.Visible = True

                CheckTasks(schema.SchemaID)
                CheckInstruments(schema.SchemaID)

                Using ssdb As New ServerDataDC()
                    ' Delete is enabled only when no instrument in the database references this
                    ' schema. The If(..., False) turns a null comparison from an unassigned
                    ' instrument into False.
                    SchemaDeleteButton.Enabled = Not ssdb.Instruments.Any(Function(i) If(i.eRecordingSchemaID = schema.SchemaID, False))
                End Using
            Case Else
                SchemaNameTextBox.Text = ""
                SchemaSaveButton.Text = "Add"
                SchemaDeleteButton.Visible = False

                UncheckListViewItems(SchemaTasksListView)
                ' Passing -1 matches no instrument. Unassigned instruments stay unchecked in
                ' black, and those already on any schema are greyed out.
                CheckInstruments(-1)
        End Select
    End Sub
    ''' <summary>
    ''' Works from the Instrument in each item's Tag rather than the database. For example, with
    ''' schemaId 5, an instrument on schema 5 is checked, one on schema 7 is unchecked and grey, and
    ''' one with no schema is unchecked and black.
    ''' </summary>
    Private Sub CheckInstruments(ByVal schemaId As Integer)
        For Each lvi As ListViewItem In SchemaInstrumentsListView.Items
            Dim instrument As Instrument = CType(lvi.Tag, Instrument)
            ' The colour is reset first so grey left from a previously opened schema does not
            ' carry over.
            lvi.ForeColor = Color.Black
            If (instrument.eRecordingSchemaID Is Nothing) Then
                lvi.Checked = False
            ElseIf (instrument.eRecordingSchemaID = schemaId) Then
                lvi.Checked = True
            Else
                lvi.Checked = False
                lvi.ForeColor = Color.Gray
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the action item ids linked to the task and checks each item whose ActionItem ID is in
    ''' that list. An id of -1 only clears the checks.
    ''' </summary>
    Private Sub CheckActionItems(ByVal taskId As Integer)
        If taskId = -1 Then
            UncheckListViewItems(TaskActionItemsListView)
        Else

            Using ssdb As New ServerDataDC()
                Dim checkedActionItemIdList As List(Of Integer) = (From wtai In ssdb.WorkflowTaskActionItems
                                                                  Where wtai.TaskID = taskId
                                                                  Select wtai.ActionItemID).ToList
                Dim na As Integer = -1

                For Each lvi As ListViewItem In TaskActionItemsListView.Items
                    na = CType(lvi.Tag, ActionItem).ID
                    lvi.Checked = checkedActionItemIdList.Contains(na)
                Next
            End Using
        End If
    End Sub

    Private Sub CheckTaskUsers(ByVal taskId As Integer)
        If taskId = -1 Then 'Add
            UncheckListViewItems(TaskUsersListView)
        Else
            Using ssdb As New ServerDataDC()
                ' Rows without a user are filtered out. The list keeps the nullable type, so each
                ' Integer user id is widened to Integer? for the Contains lookup.
                Dim checkedUsers As List(Of Integer?) = (From uwt In ssdb.UserWorkflowTasks
                                                        Where uwt.TaskID = taskId And uwt.UserID IsNot Nothing
                                                        Select uwt.UserID).ToList
                Dim currentUserId As Integer = 0
                For Each lvi As ListViewItem In TaskUsersListView.Items
                    currentUserId = CType(lvi.Tag, User).UserID
                    lvi.Checked = checkedUsers.Contains(currentUserId)
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the action items, matching each WorkflowStep ID against the task's rows in
    ''' WorkflowTaskSteps.
    ''' </summary>
    Private Sub CheckSteps(ByVal taskId As Integer)
        If taskId = -1 Then
            UncheckListViewItems(TaskStepsListView)
        Else
            Using ssdb As New ServerDataDC()

                Dim checkedStepIdList As List(Of Integer) = (From wts In ssdb.WorkflowTaskSteps
                                                              Where wts.WorkflowTaskID = taskId
                                                              Select wts.WorkflowStepID).ToList
                Dim ns As Integer = -1

                For Each litem As ListViewItem In TaskStepsListView.Items
                    ns = CType(litem.Tag, WorkflowStep).ID
                    litem.Checked = checkedStepIdList.Contains(ns)
                Next
            End Using
        End If

    End Sub

    Private Sub CheckTasks(ByVal schemaID As Integer)
        If schemaID = -1 Then
            UncheckListViewItems(SchemaTasksListView)
        Else

            Using ssdb As New ServerDataDC()
                ' Rows with no TaskID are excluded in the query, so the CInt conversion only sees
                ' rows that name a task.
                Dim checkedTaskIdList As List(Of Integer) = (From wst In ssdb.WorkflowSchemaTasks
                                                                Where wst.SchemaID = schemaID And wst.TaskID IsNot Nothing
                                                                Select CInt(wst.TaskID)).ToList
                Dim nt As Integer = -1

                For Each lvi As ListViewItem In SchemaTasksListView.Items
                    nt = CType(lvi.Tag, WorkflowTask).TaskID
                    lvi.Checked = checkedTaskIdList.Contains(nt)
                Next
            End Using
        End If
    End Sub


    ''' <summary>
    ''' Resets every item to unchecked black, clearing both checks and greying left by the
    ''' instrument pass.
    ''' </summary>
    Private Sub UncheckListViewItems(ByRef currentListView As ListView)
        For Each lvi As ListViewItem In currentListView.Items
            lvi.ForeColor = Color.Black
            lvi.Checked = False
        Next

    End Sub

    ''' <summary>
    ''' Does no reordering itself; any work happens in handlers of TasksReordered.
    ''' </summary>
    Private Sub ReorderTasks()
        RaiseEvent TasksReordered()
    End Sub

#End Region

#Region " User Methods "

    ''' <summary>
    ''' Disabled hides the user editing controls and never touches user. Any other state requires a
    ''' user, since its id and name are read to check its tasks and stamps and to fill the name box.
    ''' </summary>
    Private Sub OpenUser(ByVal state As FormState, Optional ByVal user As User = Nothing)
        GradientCaption1.Text = "Users"
        NodesTabControl.SelectedTabPage = UserTabPage
        UserTabControl.SelectedTabPage = UserTasksTabPage
        StatusLabel.Text = ""

        If state = FormState.Disabled Then
            UserTabControl.Visible = False
            UserSaveButton.Visible = False
            UserLabel.Visible = False
            UserNameTextBox.Visible = False
        Else
            UserTabControl.Visible = True
            UserSaveButton.Visible = True
            UserLabel.Visible = True
            UserNameTextBox.Visible = True

            CheckUserTasks(user.UserID)
            CheckUserStamps(user.UserID)
            UserSaveButton.Tag = user
            UserNameTextBox.Text = user.UserName
        End If

    End Sub

#End Region

#Region " Tasks Methods "


#End Region

End Class
End Namespace
