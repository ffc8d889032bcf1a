' Loads and saves the options dialog, which is a navigator list beside a tab control whose headers
' are hidden. On load it reads stored settings, drops navigator pages by office state and by
' license, and loads lists and saved values into the controls. It then ties each navigator item to
' its tab page through the item's Tag and selects a starting page. The OK button saves only after
' validation passes, and closing by any route clears the ShowingDialog flag.
Imports PureComponents.ActionSet.Navigators.Items

Namespace BrateNo
Partial Public Class frmOptions
    Inherits BratenoFormTemplate

    Private Sub frmOptions_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Runs however the form closes, including OK, cancel or the window's close box.
        ShowingDialog = False
    End Sub
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim sendImagesSetting As String = AppOptions.GetOption("ea_service_include_images")
        ' A missing or whitespace setting defaults to True; otherwise the stored setting value is
        ' used as is.
        _sendImagesToAssessorService = If(String.IsNullOrWhiteSpace(sendImagesSetting), True, sendImagesSetting)
        Try
            LoadLabels()
        Catch ex As Exception
            ' A label load failure is only reported, and the rest of the form still loads.
            MessageBox.Show("Could not load labels from resource folder.  Please check security permissions and try again." & Environment.NewLine & Environment.NewLine & ex.Message, "Error Loading Labels", MessageBoxButtons.OK)
        End Try

        ' Each state-specific page stays only for its one office state and is taken out of the
        ' navigator otherwise.
        If AppOptions.GetOption("office_state") <> "SD" Then Navigator.Items.Remove(navPT55)
        If AppOptions.GetOption("office_state") <> "ND" Then Navigator.Items.Remove(navDeedClasses)
        If AppOptions.GetOption("office_state") <> "KS" Then Navigator.Items.Remove(navMortgageRegistration)

        'Remove unlicensed pages
        _HandleNavigatorItemVisibility("ER", naveRecording)
        _HandleNavigatorItemVisibility("TL", navTitles)
        _HandleNavigatorItemVisibility("AI", navAutoIndex)
        _HandleNavigatorItemVisibility("PP", NavigatorGroupPublicPrinting)

        ' These controls start enabled only when radChange is checked at load time.
        cboInstrumentType.Enabled = radChange.Checked
        Label52.Enabled = radChange.Checked
        txtIndexedPages.Enabled = radChange.Checked

        LoadClasses()
        LoadInstruments()
        LoadHolidays()

        LoadPayOrderInstruments()
        LoadCashDrawers()
        LoadDepartments()
        LoadDateTimeDefaults()

        LoadData()
        ' Each field's enabled state follows the checkbox or radio button that governs it, as they
        ' stand after LoadData.
        txtNextAvailPOANumber.Enabled = chkPOASequence.Checked
        txtNextAvailableTrackingNumber.Enabled = chkTrackSuspendedReceipts.Checked
        txtPadLength.Enabled = chkPadAssessorNumber.Checked
        txtDefaultRecTime.Enabled = radDIDefaultRecTime.Checked

        ' With headers hidden, the navigator is the only way to change tab pages.
        tabOptions.ShowTabHeader = DevExpress.Utils.DefaultBoolean.False
        tabOptions.SelectedTabPageIndex = 0

        ' Appending an empty string turns a Nothing result into "", so the check below also covers
        ' a missing option.
        Dim TabLabel As String = AppOptions.GetOption("assessor_tab_label") & ""
        If TabLabel <> "" Then
            chkShowAssessor.Text = TabLabel
        Else
            chkShowAssessor.Text = "Assessor Numbers"
        End If

        Label6.Enabled = chkWarnDuplicateRecordTime.Checked
        linkEditInstrumentExceptions.Enabled = chkWarnDuplicateRecordTime.Checked
        lstInstrumentExceptions.Enabled = chkWarnDuplicateRecordTime.Checked
        chkAllowDuplicateDirectIndexTimes.Enabled = chkWarnDuplicateRecordTime.Checked
        lstInstrumentExceptions.DisplayMember = "Name"
        lstInstrumentExceptions.ValueMember = "ID"


        Dim storedExceptions = InstrumentExceptionDef.StoredExceptions

        ' An empty set adds nothing, so the list stays empty.
        If storedExceptions.Count > 0 Then
            For Each item As InstrumentExceptionDef In storedExceptions
                lstInstrumentExceptions.Items.Add(item)
            Next
        End If

        AssociateTabs()
        ' Called after AssociateTabs so the selected item already carries its tab page; with no
        ' DefaultNavPage set, the General page is used.
        Navigator.SelectedItem = If(DefaultNavPage, navPopular)

        If DefaultControl IsNot Nothing Then
            ' Scrolls the selected page to DefaultControl before focusing it, so a control below
            ' the fold is shown.
            tabOptions.SelectedTabPage.ScrollControlIntoView(DefaultControl)
            DefaultControl.Focus()
        End If

        If Not IsLicensedFor("BD") Then
            navBirthDeath.Visible = False
        End If
        If Not IsLicensedFor("AT") Then
            navPastRecorders.Visible = False
        End If
        If Not IsLicensedFor("WF") Then
            chkWorkflowBypass.Enabled = False
            chkWorkflow.Enabled = False
        End If

        If Not IsLicensedFor("CP") Then
            navConcealedLicenses.Visible = False
        End If

        If Not IsLicensedFor("BR") Then
            navBusinessRegistrations.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Removes the item from the navigator when the license key is missing and leaves it untouched
    ''' otherwise.
    ''' </summary>
    Private Sub _HandleNavigatorItemVisibility(licenseKeyToCheck As String, navigatorItem As NavigatorGroupSubitem)

        If Not IsLicensedFor(licenseKeyToCheck) Then
            Navigator.Items.Remove(navigatorItem)
        End If
    End Sub

    Public Sub AssociateTabs()

        ' The Tag holds the tab page shown for each item, and tags are set even on items already
        ' removed.
        navPopular.Tag = tpGeneral
        navReceipting.Tag = tpReceipting
        navIndexing.Tag = tpRecording
        navHolidays.Tag = tpHolidays
        navPT55.Tag = tpPT55
        navDeedClasses.Tag = tpDeedClasses
        navLabelsAndReports.Tag = tpReports
        navMortgageRegistration.Tag = tpMortgageReg
        naveRecording.Tag = tpeRecording
        navAutoIndex.Tag = tpAutoIndexing
        navTitles.Tag = tpTitles
        navBirthDeath.Tag = BirthDeathTabPage
        navPastRecorders.Tag = PastRecordersTabPage
        navConcealedLicenses.Tag = ConcealedLicensesTabPage
        navBusinessRegistrations.Tag = BusinessRegistrationTabPage
        NavigatorGroupPublicPrinting.Tag = TabPagePublicPrinting


    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' When validation fails, the dialog stays open and nothing is saved.
        If IsFormValid() Then
            SaveData()
            DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

End Class
End Namespace
