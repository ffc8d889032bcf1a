' This form collects criteria for a birth and death records report, remembers the user's radio
' button choices between runs, and opens the report in a preview window. On load, the record-type,
' shading and sort radio buttons are registered with a control-state serializer and restored from
' a per-user option string. Preview saves that state back before running the report. Choosing
' birth, death or both enables the matching date-range group boxes and sort buttons. Disabling a
' group box clears its dates, and disabling a checked sort button falls back to sorting by
' document number. Preview fills one criteria object, builds the report and its builder from it,
' shows the preview under the form's owner, and hides this form.
Imports BrateNo.Classes.Options.SqlBuilder
Imports BrateNo.Reports
Imports GrapeCity.ActiveReports

Namespace BrateNo.Forms.ReportDialogs
Partial Public Class BirthDeathRecordReportCriteriaForm

#Region "Serialization"


    ''' <summary>
    ''' Load and preview share this serializer, so the controls added in _GetSerialization are the
    ''' ones whose state GetState later saves.
    ''' </summary>
    Private ReadOnly _controlSerializer As ControlStateSerialization = New ControlStateSerialization

    ''' <summary>
    ''' The state string is stored per user under this key, so a different key would not find states
    ''' saved under this one.
    ''' </summary>
    Private Const REPORT_SERIALIZATION_OPTION As String = "report_birthdeathrecords_state"

#End Region

    Private Sub BirthDeathRecordReportCriteriaForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _GetSerialization()
    End Sub

#Region "Serialization Methods"


    ''' <summary>
    ''' This runs on every Load. When the stored string is empty, the radio buttons keep their
    ''' designer defaults.
    ''' </summary>
    Private Sub _GetSerialization()
        'create a serialization string
        _controlSerializer.AddControl(BirthRadioButton)
        _controlSerializer.AddControl(DeathRadioButton)
        _controlSerializer.AddControl(BothRadioButton)

        _controlSerializer.AddControl(ShadingRadioButton)
        _controlSerializer.AddControl(LineRadioButton)

        _controlSerializer.AddControl(SortDocumentNumberRadioButton)
        _controlSerializer.AddControl(SortBirthDateRadioButton)
        _controlSerializer.AddControl(SortDeathDateRadioButton)


        'check if there is already a stored serialization from a previous run

        Dim stateString As String = AppOptions.GetOptionByUser(REPORT_SERIALIZATION_OPTION, CurrentUser.UserID)

        'after all controls have been added, and the serialization string is created,
        'set the state using the serialization string, only if the serialization string is not empty
        If stateString <> "" Then
            _controlSerializer.SetState(stateString)
        End If

    End Sub

    ''' <summary>
    ''' Only PreviewButton_Click calls this, so selections are saved only when a report is
    ''' previewed; Cancel discards them.
    ''' </summary>
    Private Sub _SetSerialization()
        'save the serialization to the database options
        Dim state As String = _controlSerializer.GetState
        AppOptions.SetOptionByUser(REPORT_SERIALIZATION_OPTION, CurrentUser.UserID, state, Nothing)
    End Sub

#End Region

#Region "Set Options"
    ''' <summary>
    ''' Both enables both groups and both date sorts. For example, switching from Both to Birth
    ''' disables DeathRangeGroupBox, whose EnabledChanged handler clears the death dates. It also
    ''' disables SortDeathDateRadioButton, and if that sort was checked it moves to document number.
    ''' </summary>
    Private Sub _SetBirthDeathOptionsOnChange()

        BirthRangeGroupBox.Enabled = (BirthRadioButton.Checked Or BothRadioButton.Checked)
        DeathRangeGroupBox.Enabled = (DeathRadioButton.Checked Or BothRadioButton.Checked)

        SortBirthDateRadioButton.Enabled = (BirthRadioButton.Checked Or BothRadioButton.Checked)
        SortDeathDateRadioButton.Enabled = (DeathRadioButton.Checked Or BothRadioButton.Checked)

    End Sub
#End Region

#Region "Uncheck Sort buttons when needed"

    ''' <summary>
    ''' A sort that can no longer be chosen must not stay checked, because PreviewButton_Click tests
    ''' the sort buttons' Checked values, not whether they are enabled.
    ''' </summary>
    Private Sub SortDeathDateRadioButton_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles SortDeathDateRadioButton.EnabledChanged
        If (Not SortDeathDateRadioButton.Enabled) AndAlso (SortDeathDateRadioButton.Checked) Then
            SortDocumentNumberRadioButton.Checked = True
        End If
    End Sub

    Private Sub SortBirthDateRadioButton_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles SortBirthDateRadioButton.EnabledChanged
        If (Not SortBirthDateRadioButton.Enabled) AndAlso (SortBirthDateRadioButton.Checked) Then
            SortDocumentNumberRadioButton.Checked = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' CheckedChanged fires both for the button losing its check and for the one gaining it. The
    ''' early exit recomputes the options once, for the newly checked button.
    ''' </summary>
    Private Sub RecordSelect_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles BirthRadioButton.CheckedChanged, BothRadioButton.CheckedChanged, DeathRadioButton.CheckedChanged
        With DirectCast(sender, RadioButton)
            If Not .Checked Then
                Exit Sub
            End If
            _SetBirthDeathOptionsOnChange()
        End With
    End Sub


#Region "Clear Date Ranges "
    ''' <summary>
    ''' Clearing matters because PreviewButton_Click copies every picker into the criteria whatever
    ''' the record type, so stale dates in a disabled group would otherwise still filter the report.
    ''' </summary>
    Private Sub BirthRangeGroupBox_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles BirthRangeGroupBox.EnabledChanged
        If Not BirthRangeGroupBox.Enabled Then
            BirthFromDatePicker.Date = Nothing
            BirthToDatePicker.Date = Nothing
        End If
    End Sub

    Private Sub DeathRangeGroupBox_EnabledChanged(sender As System.Object, e As System.EventArgs) Handles DeathRangeGroupBox.EnabledChanged
        If Not DeathRangeGroupBox.Enabled Then
            DeathFromDatePicker.Date = Nothing
            DeathToDatePicker.Date = Nothing
        End If
    End Sub
#End Region

    Private Sub PreviewButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewButton.Click

        ' Moving focus and pumping messages lets pending focus-change handling finish before the
        ' controls are read.
        PreviewButton.Focus()
        Application.DoEvents()

        ' State is saved before the report is built, so the choices persist even if building or
        ' previewing fails later.
        _SetSerialization()

        Dim rpt As BirthDeathRecordsReport
        Dim builder As BirthDeathRecordsReportBuilder
        Dim reportCriteria As New BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria()

        If BirthRadioButton.Checked = True Then
            reportCriteria.RecordType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.RecordTypes.BirthOnly
        ElseIf DeathRadioButton.Checked = True Then
            reportCriteria.RecordType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.RecordTypes.DeathOnly
        Else
            reportCriteria.RecordType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.RecordTypes.Both
        End If

        ' A half-filled range is completed with today. For example, From 1 Mar with To empty gives
        ' To = today. When both ends are empty, both stay Nothing.
        If BirthFromDatePicker.Date IsNot Nothing AndAlso BirthToDatePicker.Date Is Nothing Then
            BirthToDatePicker.Date = System.DateTime.Today()
        End If

        If BirthToDatePicker.Date IsNot Nothing AndAlso BirthFromDatePicker.Date Is Nothing Then
            BirthFromDatePicker.Date = System.DateTime.Today()
        End If

        If DeathFromDatePicker.Date IsNot Nothing AndAlso DeathToDatePicker.Date Is Nothing Then
            DeathToDatePicker.Date = System.DateTime.Today()
        End If

        If DeathToDatePicker.Date IsNot Nothing AndAlso DeathFromDatePicker.Date Is Nothing Then
            DeathFromDatePicker.Date = System.DateTime.Today()
        End If

        If RecordFromDatePicker.Date IsNot Nothing AndAlso RecordToDatePicker.Date Is Nothing Then
            RecordToDatePicker.Date = System.DateTime.Today()
        ElseIf RecordToDatePicker.Date IsNot Nothing AndAlso RecordFromDatePicker.Date Is Nothing Then
            RecordFromDatePicker.Date = System.DateTime.Today()
        End If

        reportCriteria.BirthDateFrom = BirthFromDatePicker.Date
        reportCriteria.BirthDateTo = BirthToDatePicker.Date
        reportCriteria.DeathDateFrom = DeathFromDatePicker.Date
        reportCriteria.DeathDateTo = DeathToDatePicker.Date
        reportCriteria.RecordDateFrom = RecordFromDatePicker.Date
        reportCriteria.RecordDateTo = RecordToDatePicker.Date
        reportCriteria.DocumentNumberFrom = DocumentNumberFromTextBox.Text
        reportCriteria.DocumentNumberTo = DocumentNumberToTextBox.Text
        reportCriteria.Shading = ShadingRadioButton.Checked
        ' Each To date is widened to the end of its day by formatting it as a short date and
        ' parsing it again with 11:59:59 PM. For example, 5 Jan becomes 5 Jan 23:59:59, so records
        ' later that day are included. Both steps use the current culture's date format.
        If reportCriteria.BirthDateTo.HasValue Then reportCriteria.BirthDateTo = Date.Parse(reportCriteria.BirthDateTo.Value.ToShortDateString + " 11:59:59 PM")
        If reportCriteria.DeathDateTo.HasValue Then reportCriteria.DeathDateTo = Date.Parse(reportCriteria.DeathDateTo.Value.ToShortDateString + " 11:59:59 PM")
        If reportCriteria.RecordDateTo.HasValue Then reportCriteria.RecordDateTo = Date.Parse(reportCriteria.RecordDateTo.Value.ToShortDateString + " 11:59:59 PM")

        ' Disabled date-sort buttons were already unchecked by their EnabledChanged handlers, so
        ' any remaining case falls to document number.
        If SortBirthDateRadioButton.Checked Then
            reportCriteria.SortType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.SortTypes.BirthDate
        ElseIf SortDeathDateRadioButton.Checked Then
            reportCriteria.SortType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.SortTypes.DeathDate
        Else
            reportCriteria.SortType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.SortTypes.DocumentNumber
        End If

        ' The report and the builder share the same criteria object. The builder then becomes the
        ' progress source passed to _RunReportAsynchronously.
        rpt = New BirthDeathRecordsReport(reportCriteria)
        builder = New BirthDeathRecordsReportBuilder(reportCriteria, rpt)

        _RunReportAsynchronously(builder, rpt, reportCriteria.GetTitle)

        ' Hide leaves the form instance alive with its selections, and the preview was given a
        ' reference to it.
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The observable is wrapped in a progress indicator control, and the preview receives it with
    ''' its two status messages. The preview's title falls back to "Preview" when the criteria title
    ''' is null or whitespace.
    ''' </summary>
    Private Sub _RunReportAsynchronously(ByVal observable As IProgressable, ByVal report As GrapeCity.ActiveReports.SectionReport, ByVal previewTabText As String)
        Dim indicatorControl As New ProcessIndicatorControl(observable)
        Dim preview As New frmPreview(indicatorControl, report, Me, "Fetching report data...", "Rendering report...")

        preview.Text = If(String.IsNullOrWhiteSpace(previewTabText), "Preview", previewTabText)
        ' Setting MdiParent and Show run on the form's thread; Invoke waits until both are done.
        Me.Invoke(New SetMDIParent(AddressOf _SetParentInThread), preview)

    End Sub

    Private Delegate Sub SetMDIParent(ByVal childForm As Form)

    ''' <summary>
    ''' The preview becomes an MDI child of this form's Owner, so the Owner must be an MDI container
    ''' for the assignment to succeed.
    ''' </summary>
    Private Sub _SetParentInThread(ByVal childForm As Form)
        childForm.MdiParent = Me.Owner
        childForm.Show()
    End Sub


    ''' <summary>
    ''' Cancel hides the form without calling _SetSerialization, so selections changed since the
    ''' last preview are not stored.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        'Process Cancellation
        Me.Hide()
    End Sub

End Class
End Namespace
