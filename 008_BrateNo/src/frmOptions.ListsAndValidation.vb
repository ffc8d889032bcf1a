' Loads lookup lists into the options form, validates the form before saving, saves the revenue
' summary report settings and keeps dependent controls enabled or disabled as the user edits. The
' lookup loaders read cash drawers, departments, classes, instruments, labels and holidays from
' the database. They fill combo boxes and form-level fields (mLabels, _cashdrawers, _departments,
' colClasses, colInstruments, _instruments) and pass lists on to the embedded option controls.
' IsFormValid collects every problem into a single frmWarnList and shows it only when a check
' failed. Most of the remaining handlers toggle Enabled on related fields or insert bracketed
' tokens into the two legal format text boxes at the cursor.
Imports System.Data.OleDb
Imports BrateNo.Common.Criteria
Namespace BrateNo
Partial Public Class frmOptions
    Inherits BratenoFormTemplate

    ''' <summary>
    ''' Writes the report's five subtotal labels, five formulas, title and certification flag
    ''' through one UtilitiesService, one SetOption call per key. Label and formula number N comes
    ''' from text box N, so the pairs stay aligned by their suffix. The certification option
    ''' receives the check box's Boolean rather than text.
    ''' </summary>
    Private Sub _SaveRevenueSummaryReportOptions()

        With New Services.UtilitiesService(SqlConnectionString)

            .SetOption(New OptionCriteria("rpt_rev_summary_label_1") With {.OptionValue = TextBoxRevenueSummarySubtotalName1.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_label_2") With {.OptionValue = TextBoxRevenueSummarySubtotalName2.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_label_3") With {.OptionValue = TextBoxRevenueSummarySubtotalName3.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_label_4") With {.OptionValue = TextBoxRevenueSummarySubtotalName4.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_label_5") With {.OptionValue = TextBoxRevenueSummarySubtotalName5.Text})

            .SetOption(New OptionCriteria("rpt_rev_summary_formula_1") With {.OptionValue = TextBoxRevenueSummaryFormula1.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_formula_2") With {.OptionValue = TextBoxRevenueSummaryFormula2.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_formula_3") With {.OptionValue = TextBoxRevenueSummaryFormula3.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_formula_4") With {.OptionValue = TextBoxRevenueSummaryFormula4.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_formula_5") With {.OptionValue = TextBoxRevenueSummaryFormula5.Text})

            .SetOption(New OptionCriteria("rpt_rev_summary_title") With {.OptionValue = TextBoxRevenueSummaryReportTitle.Text})
            .SetOption(New OptionCriteria("rpt_rev_summary_certification") With {.OptionValue = CheckBoxRevenueSummaryShowCertification.Checked})

        End With

    End Sub

    Private Sub chkReceiptSessionTimeout_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReceiptSessionTimeout.CheckedChanged
        ' The timeout value can be edited only while the timeout check box is ticked.
        txtReceiptSessionTimeout.Enabled = chkReceiptSessionTimeout.Checked
    End Sub

    Function IsFormValid() As Boolean
        ' Starts valid and is cleared by each failing check. All checks still run, so the warning
        ' list shows every problem at once rather than only the first.
        Dim bRtn As Boolean = True
        Dim frmWarn As frmWarnList
        frmWarn = New frmWarnList

        '-----------------------------------------------------------------------------------------
        '           Check for completed fields
        '-----------------------------------------------------------------------------------------
        If txtResourcePath.Text.Trim = "" Then
            ' A blank path fails here, and the existence test below is skipped. Both tests use the
            ' trimmed text.
            bRtn = False
            frmWarn.AddWarning("Please enter a resource path.", False, -1)
        Else
            If Not System.IO.Directory.Exists(txtResourcePath.Text.Trim) Then
                bRtn = False
                frmWarn.AddWarning("Resource Path (" & txtResourcePath.Text.Trim & ") does not exist.", False, -1)
            End If
        End If

        ' The record time is required only when the default record time option is selected. Its
        ' handler clears the text when the option is turned off.
        If radDIDefaultRecTime.Checked Then
            If txtDefaultRecTime.Text = "" Then
                bRtn = False
                ' The second AddWarning argument carries criticality, as the e-recording loop
                ' below passes IsCritical in that position.
                frmWarn.AddWarning("No default record time entered.", True, -1)
            End If

        End If

        '-----------------------------------------------------------------------------------------
        '           Check for orphaned public printing receipt item
        '-----------------------------------------------------------------------------------------
        If PublicPrintingOptionsControl.ComboBoxDepartments.SelectedValue <> 0 AndAlso PublicPrintingOptionsControl.ComboBoxInstruments.SelectedValue Is Nothing Then
            bRtn = False
            frmWarn.AddWarning("Public printing receipt item is blank due to no non-document items in your system.", False, -1)

        End If

        ' The e-recording control is checked only once it has been loaded. Each of its validation
        ' entries becomes a warning with its own message and criticality.
        If _eRecordingLoaded Then
            Dim validation = ERecordingOptionControl1.Validation()
            If validation.Count > 0 Then
                bRtn = False

                For Each ve In validation
                    frmWarn.AddWarning(ve.Message, ve.IsCritical, -1)
                Next
            End If


        End If

        ' The watermark text must be non-blank, after trimming, whenever watermarks are included
        ' by default.
        If IncludeDefaultWatermarkCheckBox.Checked And WatermarkTextTextBox.Text.Trim = "" Then
            bRtn = False
            frmWarn.AddWarning("Watermark text must have a value if including watermarks by default.", True, -1)
        End If

        If txtWebfusionURL.Text <> "" Then
            If Not (txtWebfusionURL.Text.StartsWith("http://") Or txtWebfusionURL.Text.StartsWith("https://")) Then
                txtWebfusionURL.Text = "http://" & txtWebfusionURL.Text
            End If

            Dim WebFusionUri As Uri = Nothing

            ' The text must parse as an absolute URI after the prefix is added.
            If Not Uri.TryCreate(txtWebfusionURL.Text, UriKind.Absolute, WebFusionUri) Then
                bRtn = False
                frmWarn.AddWarning("The GIS URL is not properly formed.", True, -1)
            End If
        End If

        If Not bRtn Then
            ' Any failure opens the warning list. Answering OK there overrides the failure, so the
            ' caller proceeds as if the form were valid. Any other result keeps it invalid.
            If frmWarn.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                bRtn = True
            End If
        End If

        Return bRtn
    End Function

    Private Sub txtResourcePath_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtResourcePath.ButtonClick
        ' The browser opens at the current path. Cancelling leaves the text unchanged.
        Dim fdb As New FolderBrowserDialog
        fdb.SelectedPath = txtResourcePath.Text
        If fdb.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtResourcePath.Text = fdb.SelectedPath
        End If
    End Sub

    Sub LoadLabels()
        Dim label As NameValuePair

        cboDefaultDocLabel.Items.Clear()
        cboDefaultReturnLabel.Items.Clear()

        ' mLabels is replaced on each load. Both combos start with a blank entry, so combo index i
        ' corresponds to mLabels item i - 1.
        mLabels = GetLabelList()

        cboDefaultDocLabel.Items.Add("")
        cboDefaultReturnLabel.Items.Add("")
        For Each label In mLabels
            cboDefaultDocLabel.Items.Add(label.Name)
            cboDefaultReturnLabel.Items.Add(label.Name)
        Next
    End Sub


    Sub LoadCashDrawers()

        Dim sdc As New ServerDataDC

        ' Only drawers whose Active is set and true are kept. A null Active is excluded. The
        ' results are sorted by name.
        Dim q = From cd In sdc.CashDrawers Where (cd.Active IsNot Nothing AndAlso cd.Active) Order By cd.Name

        _cashdrawers = New List(Of CashDrawer)
        ' A blank entry with ID -1 sits first so the user can choose no drawer. Each control
        ' receives its own copy via ToList.
        _cashdrawers.Add(New CashDrawer With {.Name = "", .cashDrawerID = -1})
        _cashdrawers.AddRange(q)

        ERecordingOptionControl1.CashDrawers = _cashdrawers.ToList
        TitlesOptionControl1.CashDrawers = _cashdrawers.ToList
    End Sub

    Sub LoadDepartments()
        Dim sdc As New ServerDataDC

        ' Same filtering as cash drawers: only departments with a non-null, true Active, ordered
        ' by name, after a blank entry with ID -1.
        Dim q = From dept In sdc.Departments Where (dept.Active IsNot Nothing AndAlso dept.Active) Order By dept.DeptName

        _departments = New List(Of Department)
        _departments.Add(New Department With {.DeptName = "", .DeptID = -1})
        _departments.AddRange(q)

        ' BirthAndDeathOptionControl1 gets the _departments list itself, while the other controls
        ' each get a separate list from ToList, so changes to a copy do not reach the others.
        BirthAndDeathOptionControl1.Departments = _departments
        TitlesOptionControl1.Departments = _departments.ToList
        ERecordingOptionControl1.Departments = _departments.ToList
        ConcealedLicensesOptionControl1.Departments = _departments.ToList
        BusinessRegistrationsOptionControl1.Departments = _departments.ToList

    End Sub

    Sub LoadClasses()
        Dim DBConnection As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader = Nothing
        Dim Sql As String

        Try
        ' The connection, command and reader are released in Finally even if opening or reading
        ' throws.
        DBConnection.ConnectionString = DBConStr
        DBConnection.Open()
        cmd.Connection = DBConnection

        Sql = "SELECT * FROM Classes ORDER BY ClassName"

        cmd.CommandText = Sql
        rs = cmd.ExecuteReader

        ' Eight combos (four plus the Mh set) are emptied so a reload does not duplicate entries.
        cboExempt.Items.Clear()
        cboFullConsideration.Items.Clear()
        cboScheduleA.Items.Clear()
        cboScheduleBx.Items.Clear()

        cboExemptMh.Items.Clear()
        cboFullConsiderationMh.Items.Clear()
        cboScheduleAmh.Items.Clear()
        cboScheduleBmh.Items.Clear()

        'Add blank so it doesn't cause problems.

        cboExempt.Items.Add("")
        cboFullConsideration.Items.Add("")
        cboScheduleA.Items.Add("")
        cboScheduleBx.Items.Add("")

        cboExemptMh.Items.Add("")
        cboFullConsiderationMh.Items.Add("")
        cboScheduleAmh.Items.Add("")
        cboScheduleBmh.Items.Add("")

        Do While rs.Read
            ' Every class is added to all eight combos as a name/value pair whose value is ClassID
            ' converted to text by concatenating an empty string. colClasses gets the same pair
            ' keyed by ClassName.
            cboExempt.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))
            cboFullConsideration.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))
            cboScheduleA.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))
            cboScheduleBx.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))

            cboExemptMh.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))
            cboFullConsiderationMh.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))
            cboScheduleAmh.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))
            cboScheduleBmh.Items.Add(New NameValuePair(CStr(rs("ClassName")), rs("ClassID") & ""))

            colClasses.Add(New NameValuePair(CStr(rs("ClassName")), CStr(rs("ClassID"))), CStr(rs("ClassName")))
        Loop
        rs.Close()
        ' DisplayMember and ValueMember make each combo show the class name and return its ID as
        ' the value.
        cboExempt.DisplayMember = "Name"
        cboExempt.ValueMember = "Value"
        cboFullConsideration.DisplayMember = "Name"
        cboFullConsideration.ValueMember = "Value"
        cboScheduleA.DisplayMember = "Name"
        cboScheduleA.ValueMember = "Value"
        cboScheduleBx.DisplayMember = "Name"
        cboScheduleBx.ValueMember = "Value"

        cboExemptMh.DisplayMember = "Name"
        cboExemptMh.ValueMember = "Value"
        cboFullConsiderationMh.DisplayMember = "Name"
        cboFullConsiderationMh.ValueMember = "Value"
        cboScheduleAmh.DisplayMember = "Name"
        cboScheduleAmh.ValueMember = "Value"
        cboScheduleBmh.DisplayMember = "Name"
        cboScheduleBmh.ValueMember = "Value"

        Finally
        If rs IsNot Nothing Then rs.Close()
        cmd.Dispose()
        DBConnection.Dispose()
        End Try
    End Sub

    Sub LoadInstruments()
        Dim DBConnection As New OleDbConnection
        Dim cmd As New OleDbCommand
        Dim rs As OleDbDataReader = Nothing
        Dim Sql As String

        Try
        DBConnection.ConnectionString = DBConStr
        DBConnection.Open()
        cmd.Connection = DBConnection

        ' Only instruments flagged as document types are loaded. The <TRUE /> token in the query
        ' text is passed through SQLCompat before it runs.
        Sql = "SELECT * FROM Instruments WHERE IsDocumentType = <TRUE /> ORDER BY Name"

        cmd.CommandText = SQLCompat(Sql)
        rs = cmd.ExecuteReader

        cboInstrumentType.Items.Clear()
        cboInstrumentType.Items.Add("")

        ' _instruments maps InstrumentID to name, with -1 mapped to the blank entry that matches
        ' the blank first combo item.
        _instruments.Add(-1, "")

        Do While rs.Read
            cboInstrumentType.Items.Add(New NameValuePair(CStr(rs("Name")), rs("InstrumentID") & ""))
            ' colInstruments is keyed by instrument name, and _instruments by the numeric ID.
            colInstruments.Add(New NameValuePair(CStr(rs("Name")), CStr(rs("instrumentID"))), CStr(rs("Name")))
            _instruments.Add(CInt(rs("InstrumentID")), CStr(rs("Name")))
        Loop
        rs.Close()
        cboInstrumentType.DisplayMember = "Name"
        cboInstrumentType.ValueMember = "Value"

        Finally
        If rs IsNot Nothing Then rs.Close()
        cmd.Dispose()
        DBConnection.Dispose()
        End Try

    End Sub

    Private Sub radLegalModeTRS_CheckedChanged(sender As Object, e As EventArgs) Handles radLegalModeTRS.CheckedChanged
        ' This handler ignores the new Checked value. Whenever it fires it enables all five
        ' township/range/section options, and the metes handler below disables the same five.
        chkUseTRSPrefix.Enabled = True
        chkUseTRSSuffix.Enabled = True
        chkUseSTR.Enabled = True
        chkAllowAddingTRS.Enabled = True
        chkAllowQQQDescriptions.Enabled = True

    End Sub

    Private Sub radLegalModeMetes_CheckedChanged(sender As Object, e As EventArgs) Handles radLegalModeMetes.CheckedChanged
        chkUseTRSPrefix.Enabled = False
        chkUseTRSSuffix.Enabled = False
        chkUseSTR.Enabled = False
        chkAllowAddingTRS.Enabled = False
        chkAllowQQQDescriptions.Enabled = False
    End Sub


    Private Sub txtAssessorNumberMask_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAssessorNumberMask.EditValueChanged
        ' An empty pattern turns masking off. Any other text is applied as a regular-expression
        ' mask to the test box so the pattern can be tried out. Any exception raised while
        ' applying it is caught and discarded, which leaves the test box with whatever settings
        ' were applied before the failure.
        Try
            If txtAssessorNumberMask.Text <> "" Then
                txtAssessorNumberMaskTest.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
            Else
                txtAssessorNumberMaskTest.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
            End If
            txtAssessorNumberMaskTest.Properties.Mask.EditMask = txtAssessorNumberMask.Text
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' These three handlers are wired to Click, so they run on user clicks. Setting Checked in code
    ''' does not update the label box.
    ''' </summary>
    Private Sub chkDisplayLegal1_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDisplayLegal1.Click
        txtCustom1Label.Enabled = chkDisplayLegal1.Checked
    End Sub

    Private Sub chkDisplayLegal2_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDisplayLegal2.Click
        txtCustom2Label.Enabled = chkDisplayLegal2.Checked
    End Sub

    Private Sub chkDisplayLegal3_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDisplayLegal3.Click
        txtCustom3Label.Enabled = chkDisplayLegal3.Checked
    End Sub

    ''' <summary>
    ''' Inserts sLabel at the cursor with one space on each side, trims the text around it, then
    ''' moves the cursor past the inserted token. For example, text "abc def" with the cursor at 3
    ''' gives "abc [lot] def" (length 13), and the cursor moves to 3 + 13 - 7 = 9, just after
    ''' "[lot]". On empty text the result is "[lot]" with the cursor at 5.
    ''' </summary>
    Sub InsertLabel(ByVal sLabel As String)
        Dim tmp As String
        Dim iLenBeforeEdit As Long
        Dim i As Long
        tmp = txtLegalFormat.Text & ""
        iLenBeforeEdit = tmp.Length
        i = txtLegalFormat.SelectionStart
        If i <= iLenBeforeEdit Then
            tmp = Trim(Strings.Left(tmp, i)) & " " & sLabel & " " & Trim(Strings.Right(tmp, iLenBeforeEdit - i))
            tmp = Trim(tmp)
        End If
        txtLegalFormat.Text = tmp

        'Increment cursor position if any characters were added.
        txtLegalFormat.SelectionStart = i + Len(tmp) - iLenBeforeEdit
    End Sub

    ''' <summary>
    ''' Same insertion and cursor arithmetic as InsertLabel, applied to the Bx legal format box.
    ''' </summary>
    Sub InsertBxLabel(ByVal sLabel As String)
        Dim tmp As String
        Dim iLenBeforeEdit As Long
        Dim i As Long

        tmp = txtBxLegalFormat.Text & ""
        iLenBeforeEdit = tmp.Length
        i = txtBxLegalFormat.SelectionStart

        If i <= iLenBeforeEdit Then
            tmp = Trim(Strings.Left(tmp, i)) & " " & sLabel & " " & Trim(Strings.Right(tmp, iLenBeforeEdit - i))
            tmp = Trim(tmp)
        End If
        txtBxLegalFormat.Text = tmp

        'Increment cursor position if any characters were added.
        txtBxLegalFormat.SelectionStart = i + Len(tmp) - iLenBeforeEdit
    End Sub

    Private Sub lblLot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLot.Click
        ' Each label click below inserts its bracketed token. The plain labels feed InsertLabel,
        ' and the Bx-prefixed labels feed InsertBxLabel.
        InsertLabel("[lot]")
    End Sub

    Private Sub lblBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBlock.Click
        InsertLabel("[block]")
    End Sub

    Private Sub lblCity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCity.Click
        InsertLabel("[city]")
    End Sub

    Private Sub lblSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSub.Click
        InsertLabel("[sub]")
    End Sub

    Private Sub lblTwp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTwp.Click
        InsertLabel("[twp]")
    End Sub

    Private Sub lblRge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRge.Click
        InsertLabel("[rge]")
    End Sub

    Private Sub lblSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSec.Click
        InsertLabel("[sec]")
    End Sub

    Private Sub lblLegal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLegal.Click
        InsertLabel("[legal]")
    End Sub

    Private Sub lblNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNotes.Click
        InsertLabel("[notes]")
    End Sub

    Private Sub lblBxLot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxLot.Click
        InsertBxLabel("[lot]")
    End Sub

    Private Sub lblBxBlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxBlock.Click
        InsertBxLabel("[block]")
    End Sub

    Private Sub lblBxCity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxCity.Click
        InsertBxLabel("[city]")
    End Sub

    Private Sub lblBxSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxSub.Click
        InsertBxLabel("[sub]")
    End Sub

    Private Sub lblBxTwp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxTwp.Click
        InsertBxLabel("[twp]")
    End Sub

    Private Sub lblBxRge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxRge.Click
        InsertBxLabel("[rge]")
    End Sub

    Private Sub lblBxSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxSec.Click
        InsertBxLabel("[sec]")
    End Sub

    Private Sub lblBxLegal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxLegal.Click
        InsertBxLabel("[legal]")
    End Sub

    Private Sub lblBxNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxNotes.Click
        InsertBxLabel("[notes]")
    End Sub

    ''' <summary>
    ''' The PT custom labels insert custom tokens into the main legal format box.
    ''' </summary>
    Private Sub lblCustom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPTCustom1.Click
        InsertLabel("[custom1]")
    End Sub

    Private Sub lblBxCustom1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxCustom1.Click
        InsertBxLabel("[custom1]")
    End Sub

    Private Sub lblBxCustom2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxCustom2.Click
        InsertBxLabel("[custom2]")
    End Sub

    Private Sub lblBxCustom3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBxCustom3.Click
        InsertBxLabel("[custom3]")
    End Sub

    Private Sub lblPTCustom2_Click(sender As Object, e As EventArgs) Handles lblPTCustom2.Click
        InsertLabel("[custom2]")
    End Sub
    Private Sub lblPTCustom3_Click(sender As Object, e As EventArgs) Handles lblPTCustom3.Click
        InsertLabel("[custom3]")
    End Sub

    Private Sub radChange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radChange.CheckedChanged
        ' The instrument type, its caption and the indexed pages box are usable only while the
        ' change option is selected.
        cboInstrumentType.Enabled = radChange.Checked
        Label52.Enabled = radChange.Checked
        txtIndexedPages.Enabled = radChange.Checked
    End Sub

    Private Sub radDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDelete.CheckedChanged
        If radDelete.Checked Then
            ' Choosing delete clears any instrument type already shown in the combo.
            cboInstrumentType.Text = ""
        End If
    End Sub

    Private Sub btnAddHoliday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddHoliday.Click
        Dim frmH As New frmHoliday
        ' The list reloads only when the holiday dialog returns OK.
        If frmH.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            LoadHolidays()
        End If
    End Sub

    Private Sub btnDeleteHoliday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteHoliday.Click
        Dim nID As Integer
        ' Deletion needs exactly one selected row. Its Tag holds the HolidayID set by
        ' LoadHolidays. The question defaults to No, the second button.
        If lvwHolidays.SelectedItems.Count = 1 Then
            nID = CInt(lvwHolidays.SelectedItems(0).Tag)
            If MessageBox.Show("Do you want to delete this holiday?", "Delete Holiday", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                DeleteHoliday(nID)
            End If
        End If
    End Sub

    Sub DeleteHoliday(ByVal HolidayID As Integer)
        Dim db As New ServerDataDC
        Dim h = From ho In db.Holidays Where ho.HolidayID = HolidayID

        ' An ID that no longer matches a row does nothing. Otherwise the row is deleted, the
        ' change is submitted and the list is rebuilt.
        If h.Any Then
            db.Holidays.DeleteOnSubmit(h.First)
            db.SubmitChanges()
            LoadHolidays()
        End If
    End Sub

    Sub LoadHolidays()
        Dim db As New ServerDataDC

        Dim q = From h In db.Holidays Order By h.Name

        Dim li As ListViewItem
        Dim holiday As Holiday

        ' BeginUpdate and EndUpdate suspend redrawing while the list is cleared and refilled in
        ' name order. The second column comes from GetHolidayDisplay.
        lvwHolidays.BeginUpdate()

        lvwHolidays.Items.Clear()
        For Each holiday In q
            li = New ListViewItem
            li.Text = holiday.Name
            li.SubItems.Add(GetHolidayDisplay(holiday))
            li.Tag = holiday.HolidayID
            lvwHolidays.Items.Add(li)
        Next
        lvwHolidays.EndUpdate()

    End Sub

    Private Sub chkPOASequence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPOASequence.CheckedChanged
        ' The next POA number can be edited only while sequencing is enabled.
        txtNextAvailPOANumber.Enabled = chkPOASequence.Checked
    End Sub

    Private Sub chkPadAssessorNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPadAssessorNumber.CheckedChanged
        ' The pad length can be edited only while padding is enabled.
        txtPadLength.Enabled = chkPadAssessorNumber.Checked
    End Sub

    Private Sub frmOptions_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Wheel scrolling over the form moves focus to the current tab page.
        tabOptions.SelectedTabPage.Focus()
    End Sub

    Private Sub txtDefaultRecTime_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDefaultRecTime.Leave
        ' On leaving the box, the entered time is normalised by AutoFormatTime.
        txtDefaultRecTime.Text = AutoFormatTime(txtDefaultRecTime.Text, False)
    End Sub

    Private Sub radDIDefaultRecTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radDIDefaultRecTime.CheckedChanged
        ' Turning the option off also clears the time, so IsFormValid never sees a stale value for
        ' a disabled field.
        txtDefaultRecTime.Enabled = radDIDefaultRecTime.Checked
        If Not radDIDefaultRecTime.Checked Then
            txtDefaultRecTime.Text = ""
        End If
    End Sub

    Private Sub txtPhone_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.Leave
        Dim phoneNumber As String

        phoneNumber = txtPhone.Text & ""
        ' Only input of exactly ten characters is reformatted. For example, "5551234567" becomes
        ' "(555) 123-4567". Other lengths are left as typed.
        If phoneNumber <> "" AndAlso phoneNumber.Length = 10 Then
            txtPhone.Text = "(" & phoneNumber.Substring(0, 3) & ") " & phoneNumber.Substring(3, 3) & "-" & phoneNumber.Substring(6, 4)
        End If
    End Sub

    Sub LoadDateTimeDefaults()
        ' The four choices are added in a fixed order, so each keeps the same index on every load.
        cboDateTimeDefaults.Items.Clear()
        cboDateTimeDefaults.Items.Add("Leave Receipt Date/Time blank")
        cboDateTimeDefaults.Items.Add("Leave Receipt Time blank")
        cboDateTimeDefaults.Items.Add("Assign Receipt Date/Time upon opening receipt")
        cboDateTimeDefaults.Items.Add("Assign Receipt Date/Time upon saving receipt")

    End Sub

End Class
End Namespace
