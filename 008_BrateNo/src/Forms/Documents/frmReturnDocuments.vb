' A Windows Forms dialog that takes a document number or a date range, plus a choice of actions
' (mark returned, mark validated, print labels, report, send to assessor), and runs them. On load,
' a background worker fetches initialization data from the document service while _InitializeForm
' sets license- and rights-dependent control states on the UI thread. The worker's completion
' handler then binds departments and instrument groups, decides whether the assessor controls are
' shown, adjusts the layout, registers controls for state saving and restores their saved values.
' OK saves that state for the user, fills blank times, validates, disables the form and calls
' _DoReturn. The form closes on success and is re-enabled on failure.
Imports BrateNo.Documents.DocumentService
Imports BrateNoExternalFactory.Controllers
Imports BrateNo.LabelController
Imports BrateNo.Common.Enums

Namespace BrateNo.Forms.Documents
Public Class frmReturnDocuments
    ''' <summary>
    ''' Serializes the values of registered controls to a string. Controls are registered in the
    ''' load completion handler, and the string is saved per user as the rtn_doc_state option when
    ''' OK is clicked.
    ''' </summary>
    Private ReadOnly _controlState As New ControlStateSerialization()
    ''' <summary>
    ''' Holds NameValuePair entries from GetLabelList. Names fill cboLabels, and values are compared
    ''' with the default return label path.
    ''' </summary>
    Private _labels As New Collection
    ''' <summary>
    ''' Set from the WF license in _InitializeForm. It decides whether chkWorkflowOnly is usable and
    ''' whether the assessor controls are shown.
    ''' </summary>
    Private _workflowMode As Boolean
    Private _formLoadingBackgroundWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Reset to an empty list each time form loading completes.
    ''' </summary>
    Private _documentIdsToSendToAssessor As List(Of BrateNo.Common.POCO.DocumentIDWithNumber)
    Private _initializationInfo As BrateNo.Common.POCO.InitializationInfo.ReturnDocumentsFormInitializationInfo
    ''' <summary>
    ''' Titles and messages for event log entries about assessor and Orion submissions, written
    ''' through _WriteEventLog.
    ''' </summary>
    Private Const ASSESSOR_SYSTEM_SEND_FAILURE_LOG_TITLE As String = "Submission Failure"
    Private Const ASSESSOR_SYSTEM_DOCUMENT_TYPE_NOT_REQUIRED_LOG_MESSAGE As String = "Document type does not " _
                         & "require sending to assessor"
    Private Const ASSESSOR_SYSTEM_DOCUMENT_TYPE_NOT_REQUIRED_LOG_TITLE As String = "Submission Not Required"
    Private Const ASSESSOR_SYSTEM_SUCCESS_LOG_MESSAGE As String = "Successfully sent to assessor"
    Private Const ASSESSOR_SYSTEM_SUCCESS_LOG_TITLE As String = "Submission Success"
    Private Const ORION_SYSTEM_SEND_FAIL_LOG_MESSAGE As String = "The attempt to post the save method to the Orion service failed."

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim returnDocState As String

        'Save state
        returnDocState = _controlState.GetState()
        ' State is saved before validation, so the user's choices persist even when validation
        ' fails or the return is aborted.
        AppOptions.SetOptionByUser("rtn_doc_state", CurrentUser.UserID, returnDocState, Nothing)

        'AutoFill blank times
        If (String.IsNullOrWhiteSpace(txtStartTime.Text)) Then
            ' A blank start time becomes the start of the day and a blank end time becomes its
            ' last minute or second, so the range covers whole days. The use_long_time_format
            ' option set to "yes" selects the form with seconds.
            If (AppOptions.GetOption("use_long_time_format") = "yes") Then
                txtStartTime.Text = AutoFormatTime("12:00:00 AM", False)
            Else
                txtStartTime.Text = AutoFormatTime("12:00 AM", False)
            End If
        End If

        If (String.IsNullOrWhiteSpace(txtEndTime.Text)) Then
            If (AppOptions.GetOption("use_long_time_format") = "yes") Then
                txtEndTime.Text = AutoFormatTime("11:59:59 PM", False)
            Else
                txtEndTime.Text = AutoFormatTime("11:59 PM", False)
            End If
        End If

        ' The first toggle disables every top-level control, so the progress bar and status label
        ' are re-enabled explicitly right after it.
        If (_ValidateForm()) Then
            _ToggleFormState()
            ProgressBar.Value = 0
            ProgressBar.Enabled = True
            ProgressBar.Visible = True
            lblStatus.Text = "Preparing..."
            lblStatus.Enabled = True
            lblStatus.Visible = True

            ' On failure the second toggle flips every control back, which restores the earlier
            ' enabled states only because the calls come in pairs.
            If (Not _DoReturn()) Then
                ProgressBar.Visible = False
                lblStatus.Visible = False
                _ToggleFormState()
            Else
                Close()
            End If
        End If
    End Sub

    Private Sub CheckBoxSendToAssessor_CheckedChanged(sender As System.Object, e As EventArgs) Handles CheckBoxSendToAssessor.CheckedChanged
        ' An instrument group can only be chosen while sending to the assessor is checked.
        Me.ComboBoxInstrumentGroup.Enabled = Me.CheckBoxSendToAssessor.Checked
    End Sub

    Private Sub chkMarkAsReturned_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarkAsReturned.CheckedChanged
        Me.ReturnDatePicker.Enabled = chkMarkAsReturned.Checked
        ' Overwriting the return date needs both an active mark-as-returned and the mod_ret_date
        ' right.
        If (CurrentUser.HasRights("mod_ret_date")) Then
            chkOverwriteReturned.Enabled = chkMarkAsReturned.Checked
        Else
            chkOverwriteReturned.Enabled = False
        End If
    End Sub

    Private Sub chkMarkAsValidated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarkAsValidated.CheckedChanged
        Me.ValidatedDatePicker.Enabled = chkMarkAsValidated.Checked
        ' Overwriting the validated date needs util_validate, mod_val_date and an active
        ' mark-as-validated. Missing either right keeps the box disabled whatever the check state.
        If (CurrentUser.HasRights("util_validate")) Then
            If (CurrentUser.HasRights("mod_val_date")) Then
                chkOverwriteValidated.Enabled = chkMarkAsValidated.Checked
            Else
                chkOverwriteValidated.Enabled = False
            End If
        Else
            chkOverwriteValidated.Enabled = False
        End If

    End Sub

    Private Sub frmReturnDocuments_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The worker fetches data off the UI thread while _InitializeForm runs here. Because
        ' RunWorkerCompleted is raised on the UI thread, it cannot run until this Load handler
        ' returns, so _workflowMode is always set before the completion handler reads it.
        _formLoadingBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        AddHandler _formLoadingBackgroundWorker.DoWork, AddressOf _formLoadingbackgroundWorker_DoWork
        AddHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _formLoadingbackgroundWorker_RunWorkerCompleted
        _formLoadingBackgroundWorker.RunWorkerAsync()
        _InitializeForm()
    End Sub

    Private Sub txtStartTime_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartTime.Leave
        ' Normalizes whatever the user typed once the box loses focus.
        txtStartTime.Text = AutoFormatTime(txtStartTime.Text, False)
    End Sub

    Private Sub txtEndTime_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEndTime.Leave
        txtEndTime.Text = AutoFormatTime(txtEndTime.Text, False)
    End Sub

    Private Sub chkPrintLabels_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintLabels.CheckedChanged
        ' All label printing options follow the print-labels checkbox.
        cboLabels.Enabled = chkPrintLabels.Checked
        chkReprint.Enabled = chkPrintLabels.Checked
        cboLabelSort.Enabled = chkPrintLabels.Checked
        lblSortBy.Enabled = chkPrintLabels.Checked
    End Sub

    Private Sub _formLoadingbackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' A failure in DoWork arrives here as e.Error. The message is shown and the form closes
        ' before any binding or state restoration.
        If e.Error IsNot Nothing Then
            MessageBox.Show(Me, e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If
        Me.SuspendLayout()
        Dim returnDocumentFormInitializationInfo As BrateNo.Common.POCO.InitializationInfo.ReturnDocumentsFormInitializationInfo = CType(e.Result, BrateNo.Common.POCO.InitializationInfo.ReturnDocumentsFormInitializationInfo)

        'process assessor related information
        If returnDocumentFormInitializationInfo.IsAssesorServiceDefined Then
            ' Three cases: if the assessor service is undefined, the controls are hidden; in
            ' workflow mode with OverrideDaysRemaining = 0, they are hidden; outside workflow
            ' mode, the groups are bound and the controls shown. In workflow mode with a nonzero
            ' OverrideDaysRemaining, neither branch runs and the designer visibility stays.
            If (_workflowMode And returnDocumentFormInitializationInfo.OverrideDaysRemaining = 0) Then
                '
                'if we're in workflow mode, and also OverrideDaysRemaining is set to 0 (on instrument group level),
                'then we don't show the assessor checkbox and the instrument group combobox at all
                '
                Me.CheckBoxSendToAssessor.Visible = False
                Me.ComboBoxInstrumentGroup.Visible = False
            ElseIf Not _workflowMode Then
                'if we're not in workflow mode, we fill the instrument groups and show
                'the assessor checkbox and the instrument group combobox

                Me.ComboBoxInstrumentGroup.DataSource = returnDocumentFormInitializationInfo.InstrumentGroups
                Me.ComboBoxInstrumentGroup.DisplayMember = "DisplayText"
                Me.ComboBoxInstrumentGroup.ValueMember = "Value"

                Me.CheckBoxSendToAssessor.Visible = True
                Me.ComboBoxInstrumentGroup.Visible = True
            End If
        Else
            '
            'if the assessor service is not defined, we don't show checkBoxSendToAssessor
            '
            Me.CheckBoxSendToAssessor.Visible = False
            Me.ComboBoxInstrumentGroup.Visible = False
        End If
        '
        'Set Department Combobox
        '
        Me.cboDepartments.DataSource = returnDocumentFormInitializationInfo.Departments
        Me.cboDepartments.DisplayMember = "DisplayText"
        Me.cboDepartments.ValueMember = "Value"
        '
        'reset the list of documents to send to the assessor and adjust the layout
        '
        _documentIdsToSendToAssessor = New List(Of BrateNo.Common.POCO.DocumentIDWithNumber)
        ' Must come after the visibility decisions above, because the layout is chosen from
        ' CheckBoxSendToAssessor.Visible.
        _SetAssessorInformationVisibility()
        _initializationInfo = returnDocumentFormInitializationInfo
        '
        'state restoration.
        'AddControl registers each control whose state is saved and restored with the form.
        _controlState.AddControl(chkMarkAsReturned)
        _controlState.AddControl(chkOverwriteReturned)
        _controlState.AddControl(chkMarkAsValidated)
        _controlState.AddControl(chkOverwriteValidated)
        _controlState.AddControl(chkPrintLabels)
        _controlState.AddControl(chkReprint)
        _controlState.AddControl(chkReport)
        _controlState.AddControl(chkGroup)
        _controlState.AddControl(cboLabelSort)
        _controlState.AddControl(cboDepartments)
        _controlState.AddControl(chkWorkflowOnly)
        _controlState.AddControl(txtStartTime)
        _controlState.AddControl(txtEndTime)
        _controlState.AddControl(CheckBoxSendToAssessor)
        _controlState.AddControl(ComboBoxInstrumentGroup)
        ' With no saved state, the controls keep their designer and _InitializeForm defaults.
        If Not String.IsNullOrWhiteSpace(returnDocumentFormInitializationInfo.ControlState) Then
            _controlState.SetState(returnDocumentFormInitializationInfo.ControlState)

            '
            'enable the instrument group according to the restored assessor checkbox
            '
            Me.ComboBoxInstrumentGroup.Enabled = Me.CheckBoxSendToAssessor.Checked
        End If

        Me.ResumeLayout()
        ' Handlers are detached once loading has completed, so the worker's events are handled for
        ' this one load only.
        RemoveHandler _formLoadingBackgroundWorker.DoWork, AddressOf _formLoadingbackgroundWorker_DoWork
        RemoveHandler _formLoadingBackgroundWorker.RunWorkerCompleted, AddressOf _formLoadingbackgroundWorker_RunWorkerCompleted

    End Sub

    ''' <summary>
    ''' Runs on the worker thread and touches no controls. Its result or exception is passed to
    ''' RunWorkerCompleted.
    ''' </summary>
    Private Sub _formLoadingbackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim documentService As Services.DocumentService = New Services.DocumentService(SqlConnectionString)
        Dim result As BrateNo.Common.POCO.InitializationInfo.ReturnDocumentsFormInitializationInfo = documentService.GetReturnDocumentFormInitializationInfo(CurrentUser.UserID)
        e.Result = result
    End Sub

    ''' <summary>
    ''' Builds a Document-type event log entry stamped with the current time, user ID and machine
    ''' name, and adds it through a UtilitiesService created on the same connection string.
    ''' </summary>
    Private Sub _WriteEventLog(ByVal documentId As Integer, ByVal details As String, ByVal title As String)
        Dim utilitiesService As Services.UtilitiesService = New Services.UtilitiesService(SqlConnectionString)
        Dim eventLogArgs As BrateNo.Common.Arguments.EventLogArgs = New BrateNo.Common.Arguments.EventLogArgs()
        eventLogArgs.Details = details
        eventLogArgs.EntryDateTime = Now
        eventLogArgs.ItemId = documentId
        eventLogArgs.ItemType = BrateNo.Common.Enums.EventItemTypes.Document
        eventLogArgs.Title = title
        eventLogArgs.UserId = CurrentUser.UserID
        eventLogArgs.Workstation = GetMachineName()
        utilitiesService.AddEventLog(eventLogArgs)
    End Sub

    Private Sub _InitializeForm()
        ' Must be set before the completion handler runs, since that handler branches on it.
        _workflowMode = IsLicensedFor("WF")

        _LoadLabels()

        'Enable/disable workflow-only checkbox based on license
        chkWorkflowOnly.Enabled = _workflowMode
        If (Not _workflowMode) Then
            chkWorkflowOnly.Checked = False
        End If

        'Set defaults for date time pickers
        StartDatePicker.Text = ""
        EndDatePicker.Text = ""
        ReturnDatePicker.Date = Now()
        ' Dependent controls start in step with their checkboxes' designer state. The rights
        ' checks below can then only disable them further.
        ReturnDatePicker.Enabled = chkMarkAsReturned.Checked
        chkOverwriteReturned.Enabled = chkMarkAsReturned.Checked
        ValidatedDatePicker.Date = Now()
        ValidatedDatePicker.Enabled = chkMarkAsValidated.Checked
        chkOverwriteValidated.Enabled = chkMarkAsValidated.Checked
        cboLabels.Enabled = chkPrintLabels.Checked
        chkReprint.Enabled = chkPrintLabels.Checked
        cboLabelSort.Enabled = chkPrintLabels.Checked
        lblSortBy.Enabled = chkPrintLabels.Checked
        'Initialize rights
        If (Not CurrentUser.HasRights("mod_val_date")) Then
            'Disable overwrite validated if user doesn't have access
            chkOverwriteValidated.Enabled = False
            chkOverwriteValidated.Checked = False
        End If

        If (Not CurrentUser.HasRights("mod_ret_date")) Then
            'Disable overwrite returned if user doesn't have access
            chkOverwriteReturned.Enabled = False
            chkOverwriteReturned.Checked = False
        End If

        ' Without util_validate, the whole validation group is disabled, overriding the enabling
        ' done just above.
        If (Not CurrentUser.HasRights("util_validate")) Then
            'Disable validation actions if user doesn't have access
            chkMarkAsValidated.Enabled = False
            chkOverwriteValidated.Enabled = False
            ValidatedDatePicker.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Populate the label list
    ''' </summary>
    Private Sub _LoadLabels()
        Dim label As NameValuePair
        ' The default return label path selects the matching entry. If several match, the last one
        ' wins; if none match, cboLabels.Text stays empty and validation then demands a choice
        ' when printing labels.
        Dim defaultReturnLabelPath As String = LabelController.GetReturnLabelPath()

        cboLabels.Items.Clear()
        _labels = GetLabelList()

        For Each label In _labels
            cboLabels.Items.Add(label.Name)
            If label.Value = defaultReturnLabelPath Then
                cboLabels.Text = label.Name
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the Size and Location of the form and groupbox and Panel based on the Visible Property of the checkbox Assessor
    ''' </summary>
    Private Sub _SetAssessorInformationVisibility()

        ' The two layouts differ by 30 pixels in form and group box height, and the bottom panel
        ' moves 27 pixels. For example, with the assessor checkbox visible the form is 476 high
        ' with the panel at y = 145; otherwise it is 446 with the panel at y = 118.
        If CheckBoxSendToAssessor.Visible Then

            Me.Size = New Point(595, 476)
            GroupBoxActions.Size = New Point(352, 279)
            PanelBottomActions.Location = New Point(22, 145)

        Else

            Me.Size = New Point(595, 446)
            GroupBoxActions.Size = New Point(352, 249)
            PanelBottomActions.Location = New Point(22, 118)
        End If
    End Sub

    ''' <summary>
    ''' Iterate through the form controls and change enabled states
    ''' </summary>
    Private Sub _ToggleFormState()
        ' Only top-level controls are flipped, and nested controls follow their container. Each
        ' control is inverted rather than set, so a control that was disabled before the first
        ' call becomes enabled.
        For Each c As Control In Me.Controls
            c.Enabled = Not c.Enabled
        Next
    End Sub

    Private Sub _UpdateStatus(ByVal current As Integer, ByVal total As Integer, ByVal message As String)
        ' current / total is floating-point division, and assigning the result to Integer rounds
        ' it. For example, 1 of 3 gives 33.33, which becomes 33. The result is then clamped to
        ' 0–100 to fit the progress bar.
        Dim progress As Integer = (current / total) * 100

        If progress < 0 Then
            progress = 0
        ElseIf progress > 100 Then
            progress = 100
        End If

        ' Assigning only on change avoids redundant repaints of the bar and label.
        If ProgressBar.Value <> progress Then
            ProgressBar.Value = progress
        End If

        If lblStatus.Text <> message Then
            lblStatus.Text = message
        End If

        ' Pumps pending messages so the bar and label repaint during synchronous work. Input
        ' events are processed too, which is why the form is disabled while a return runs.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Updates the workflow grid on the mainform if workflow page is visible.
    ''' </summary>
    Private Sub UpdateWorkflowGrid()
        Dim formMain As frmMain = CType(MainForm, frmMain)
        Dim taskId As Integer

        ' The grid is reloaded only when the main form's selected navigation pane is tagged
        ' "workflow". If the selected task node carries no DocumentWorkflowState, taskId stays 0.
        If formMain.fStart.GetNavBar.SelectedPane.Tag = "workflow" Then
            Dim state As BrateNo.Common.POCO.DocumentWorkflowState = TryCast(formMain.fStart.tvwWorkflowTasks.SelectedNode.Tag, BrateNo.Common.POCO.DocumentWorkflowState)

            If state IsNot Nothing Then
                taskId = Val(state.TaskId)
            End If

            formMain.fStart.LoadWorkflow(taskId)
        End If
    End Sub

    ''' <summary>
    ''' Every failing check adds a warning instead of returning early, so the user sees all problems
    ''' in one dialog.
    ''' </summary>
    Private Function _ValidateForm() As Boolean
        _ValidateForm = True
        Dim warnForm As New frmWarnList

        'Ensure either a doc number or doc date is selected
        If (txtDocStart.Text.Trim() = "" And StartDatePicker.Text.Trim() = "") Then
            _ValidateForm = False
            warnForm.AddWarning("Please enter a document number or date range.", True, -1)
        End If

        If (chkMarkAsReturned.Checked) Then
            If Not IsDate(ReturnDatePicker.Date) Then
                _ValidateForm = False
                warnForm.AddWarning("Please enter a return date.", True, -1)
            End If
        End If

        If (chkMarkAsValidated.Checked) Then
            If Not IsDate(ValidatedDatePicker.Date) Then
                _ValidateForm = False
                warnForm.AddWarning("Please enter a validated date.", True, -1)
            End If
        End If

        If (chkPrintLabels.Checked) Then
            If (cboLabels.Text = "") Then
                _ValidateForm = False
                warnForm.AddWarning("Please select a return label template to print.", True, -1)
            End If
        End If

        ' At least one of the five actions must be chosen. Department, grouping and workflow-only
        ' settings do not count as actions.
        If (Not chkMarkAsReturned.Checked And Not chkPrintLabels.Checked And Not chkMarkAsValidated.Checked And Not chkReport.Checked And Not CheckBoxSendToAssessor.Checked) Then
            _ValidateForm = False
            warnForm.AddWarning("Please select at least one action to perform.", True, -1)
        End If

        If Not _ValidateForm Then
            warnForm.ShowDialog(Me)
        End If
        ' The warning form is disposed whether or not it was shown.
        warnForm.Dispose()
    End Function

End Class
End Namespace
