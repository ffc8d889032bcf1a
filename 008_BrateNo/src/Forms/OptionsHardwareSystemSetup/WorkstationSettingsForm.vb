' Edits per-workstation options: screen DPI calibration, default zoom, the printers for labels,
' receipts, forms, endorsements and titles, receipt formats, and print-on-save switches. On load
' the form fills the zoom and receipt lists, reads each option through
' AppOptions.GetOptionByWorkstation into the controls and PrinterDefinition fields, then decides
' which print checkboxes may be used. Printer boxes open a printer dialog, and text or selection
' changes re-run the checkbox rules, so a checkbox is cleared and disabled whenever the printer or
' format it needs is missing. OK cross-checks the receipt printer, receipt type and POA type, and
' only if they agree writes everything back with SetOptionByWorkstation and closes.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports CSA.Titles

Namespace BrateNo.Forms.OptionsHardwareSystemSetup
Friend Class WorkstationSettingsForm
    ''' <summary>
    ''' Receipt formats as NameValuePair items: Name is what the combos show, Value is what the
    ''' options store. _LoadReceipts replaces it, and if that fails it keeps its earlier contents,
    ''' so stored values are then shown as they are.
    ''' </summary>
    Private _receipts As Collection = New Collection
    ' Labels
    Private ReadOnly _documentLabelPrinter As PrinterDefinition = New PrinterDefinition
    Private ReadOnly _secondaryDocumentLabelPrinter As PrinterDefinition = New PrinterDefinition
    Private ReadOnly _returnLabelPrinter As PrinterDefinition = New PrinterDefinition
    'Receipts
    Private ReadOnly _receiptPrinter As PrinterDefinition = New PrinterDefinition
    ' Printer
    Private ReadOnly _formsPrinter As PrinterDefinition = New PrinterDefinition
    ' Check
    Private ReadOnly _endorsementPrinter As PrinterDefinition = New PrinterDefinition
    'Title
    Private ReadOnly _titlePrinter As PrinterDefinition = New PrinterDefinition
    Private ReadOnly _applicationPrinter As PrinterDefinition = New PrinterDefinition

    ''' <summary>
    ''' Receipts must load before _LoadSettings, which maps stored receipt values to names through
    ''' _receipts. The checkbox rules run last because _LoadSettings sets the checkboxes after the
    ''' printer boxes; a stored "yes" whose printer or format is missing is cleared and disabled
    ''' here.
    ''' </summary>
    Private Sub frmWorkstationSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _LoadZoomValues()

        Try
            _LoadReceipts()
        Catch ex As Exception
            ' The failure is reported but not fatal; the remaining settings still load, with the
            ' receipt combos left empty.
            MessageBox.Show("Could not load receipts from resource folder.  Please check security permissions and try again." & Environment.NewLine & Environment.NewLine & ex.Message, "Error Loading Receipts", MessageBoxButtons.OK)
        End Try

        _LoadSettings()
        _SetDocumentPrinterLabelCheckboxStates()
        _SetEndorsementPrinterCheckboxStates()
        _SetRecepitPrinterCheckboxStates()
        _SetPOATypeCheckboxStates()
    End Sub

    Private Sub tbDPI_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDPI.Scroll
        ' A hand-moved slider no longer matches a monitor preset, so the preset box shows Custom.
        cboMonitorPresets.Text = "Custom"
    End Sub

    Private Sub cboMonitorPresets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonitorPresets.SelectedIndexChanged
        ' The selected value is a monitor diagonal in inches; Val gives 0 for non-numeric text,
        ' and such a preset leaves the slider alone. Setting tbDPI.Value raises
        ' tbDPI_ValueChanged, which updates the label and ruler.
        If Val(cboMonitorPresets.SelectedValue.ToString) > 0 Then
            Dim dDpi As Double = _CalculateDpi(Val(cboMonitorPresets.SelectedValue.ToString))
            tbDPI.Value = CInt(dDpi)
        End If
    End Sub

    ''' <summary>
    ''' Runs for slider moves, presets and loaded settings alike, keeping the label and ruler in
    ''' step with tbDPI.
    ''' </summary>
    Private Sub tbDPI_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbDPI.ValueChanged
        lblScreenDPI.Text = "DPI: " & CStr(tbDPI.Value)
        dpiRuler.DPI = tbDPI.Value
    End Sub

    Private Sub txtDocLabelPrinter_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDocLabelPrinter.ButtonClick
        _PromptForPrinter(_documentLabelPrinter, txtDocLabelPrinter)
    End Sub

    Private Sub txtSecondaryDocLabelPrinter_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSecondaryDocPrinter.ButtonClick
        _PromptForPrinter(_secondaryDocumentLabelPrinter, txtSecondaryDocPrinter)
    End Sub

    Private Sub txtReceiptPrinter_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtReceiptPrinter.ButtonClick
        _PromptForPrinter(_receiptPrinter, txtReceiptPrinter)
    End Sub

    Private Sub txtReturnLabelPrinter_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtReturnLabelPrinter.ButtonClick
        _PromptForPrinter(_returnLabelPrinter, txtReturnLabelPrinter)
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' The form stays open when validation fails, so the user can correct the fields named in
        ' the message.
        Dim bSaved As Boolean = _SaveSettings()

        If bSaved Then
            Me.Close()
        End If
    End Sub

    Private Sub cboDefaultZoom_Leave(sender As Object, e As EventArgs) Handles cboDefaultZoom.Leave
        ' Val reads the leading number, so "75%" gives 75; the value is clamped to 10..500 and
        ' shown again with a percent sign, so "800" becomes "500%" and "5" becomes "10%". Text
        ' with no number, such as "Page Width", is kept only when it is a list item; anything else
        ' is cleared.
        Dim txt As String = cboDefaultZoom.Text
        Dim zoom As Integer = CInt(Val(txt))

        If zoom > 0 Then
            zoom = Math.Max(zoom, 10)
            zoom = Math.Min(zoom, 500)

            txt = CStr(zoom) & "%"
            cboDefaultZoom.Text = txt
        Else
            If cboDefaultZoom.SelectedIndex >= 0 Then
                ' LEAVE AS IS
            Else
                cboDefaultZoom.Text = ""
            End If
        End If
    End Sub

    Private Sub txtBlankPageThreshold_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtBlankPageThreshold.Validating
        ' Clamps to 0..100 and shows two decimals: "150" becomes "100.00", "0.3" becomes "0.30",
        ' and "abc" becomes "0.00" because Val returns 0.
        Dim dVal As Decimal = CDec(Val(txtBlankPageThreshold.Text))
        If dVal > 100 Then
            dVal = 100
        ElseIf dVal < 0 Then
            dVal = 0
        End If
        txtBlankPageThreshold.Text = Format(dVal, "0.00")
    End Sub

    Private Sub txtEndorsementPrinter_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtEndorsementPrinter.ButtonClick
        _PromptForPrinter(_endorsementPrinter, txtEndorsementPrinter)
    End Sub

    Private Sub txtTitlePrinter_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTitlePrinter.ButtonClick
        _PromptForPrinter(_titlePrinter, txtTitlePrinter)
    End Sub

    Private Sub ApplicationPrinterEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ApplicationPrinterEdit.ButtonClick
        _PromptForPrinter(_applicationPrinter, ApplicationPrinterEdit)
    End Sub

    Private Sub txtDocLabelPrinter_TextChanged(sender As Object, e As EventArgs) Handles txtDocLabelPrinter.TextChanged
        ' Either document label printer is enough to allow label printing, so both boxes re-run
        ' the same rule.
        _SetDocumentPrinterLabelCheckboxStates()
    End Sub

    Private Sub txtSecondaryDocPrinter_TextChanged(sender As Object, e As EventArgs) Handles txtSecondaryDocPrinter.TextChanged
        _SetDocumentPrinterLabelCheckboxStates()
    End Sub

    Private Sub cboPOAType_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboPOAType.SelectedValueChanged
        _SetPOATypeCheckboxStates()
    End Sub

    Private Sub txtReceiptPrinter_TextChanged(sender As Object, e As EventArgs) Handles txtReceiptPrinter.TextChanged
        ' The receipt printer feeds the receipt and POA checkbox rules, so they are re-evaluated
        ' whenever it changes.
        _SetEndorsementPrinterCheckboxStates()
        _SetRecepitPrinterCheckboxStates()
        _SetPOATypeCheckboxStates()
    End Sub

    Private Sub txtEndorsementPrinter_TextChanged(sender As Object, e As EventArgs) Handles txtEndorsementPrinter.TextChanged
        _SetEndorsementPrinterCheckboxStates()
    End Sub

    Private Sub cboReceiptSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboReceiptSize.SelectedIndexChanged
        ' A changed receipt size can enable or disable receipt printing, so the same rules as for
        ' the receipt printer run again.
        _SetEndorsementPrinterCheckboxStates()
        _SetRecepitPrinterCheckboxStates()
        _SetPOATypeCheckboxStates()
    End Sub

    Private Sub ButtonEditFormsPrinter_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEditFormsPrinter.ButtonClick
        _PromptForPrinter(_formsPrinter, ButtonEditFormsPrinter)
    End Sub

    ''' <summary>
    ''' Shows the printer dialog seeded with the given definition; only on OK does it read
    ''' frm.PrinterDef back and put its display text in the box, while Cancel leaves the box
    ''' unchanged. Changing the box text then fires that box's TextChanged rule where one is wired.
    ''' </summary>
    Private Sub _PromptForPrinter(printerDefinition As PrinterDefinition, buttonTextBox As DevExpress.XtraEditors.ButtonEdit)
        Using frm As New frmPrinter
            frm.PrinterDef = printerDefinition
            If frm.ShowDialog(Me) = DialogResult.OK Then
                printerDefinition = frm.PrinterDef
                buttonTextBox.Text = printerDefinition.GetDisplayText
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Adds the fixed choices; cboDefaultZoom_Leave also accepts any typed percentage from 10 to
    ''' 500.
    ''' </summary>
    Private Sub _LoadZoomValues()
        cboDefaultZoom.Items.Add("Page Width")
        cboDefaultZoom.Items.Add("Whole Page")
        cboDefaultZoom.Items.Add("100%")
        cboDefaultZoom.Items.Add("75%")
        cboDefaultZoom.Items.Add("50%")
        cboDefaultZoom.Items.Add("25%")
        cboDefaultZoom.Items.Add("10%")
    End Sub

    ''' <summary>
    ''' An option read as an empty string leaves its control at the form's initial state, except
    ''' blank_page_threshold, which falls back to "0.30".
    ''' </summary>
    Private Sub _LoadSettings()
        Dim sVal As String
        Dim np As NameValuePair

        ' Screen calibration
        sVal = AppOptions.GetOptionByWorkstation("display_dpi")
        ' A stored DPI of 0 or non-numeric text keeps the slider at its current value.
        If Val(sVal) > 0 Then
            tbDPI.Value = CInt(Val(sVal))
        End If

        sVal = AppOptions.GetOptionByWorkstation("default_zoom")
        ' Zoom is stored as shown, such as "75%" or "Page Width", so it goes back into the combo
        ' text unchanged.
        cboDefaultZoom.Text = sVal

        sVal = AppOptions.GetOptionByWorkstation("doc_label_printer")
        If Not sVal = "" Then
            _documentLabelPrinter.SetValue(sVal)
            txtDocLabelPrinter.Text = _documentLabelPrinter.GetDisplayText
        End If

        sVal = AppOptions.GetOptionByWorkstation("doc_label_printer_secondary")
        If Not sVal = "" Then
            _secondaryDocumentLabelPrinter.SetValue(sVal)
            txtSecondaryDocPrinter.Text = _secondaryDocumentLabelPrinter.GetDisplayText
        End If

        sVal = AppOptions.GetOptionByWorkstation("return_label_printer")
        If Not sVal = "" Then
            _returnLabelPrinter.SetValue(sVal)
            txtReturnLabelPrinter.Text = _returnLabelPrinter.GetDisplayText
        End If

        sVal = AppOptions.GetOptionByWorkstation("receipt_printer")
        If Not sVal = "" Then
            _receiptPrinter.SetValue(sVal)
            txtReceiptPrinter.Text = _receiptPrinter.GetDisplayText
        End If

        'Forms printer
        sVal = AppOptions.GetOptionByWorkstation("doc_forms_printer")
        If Not sVal = "" Then
            _formsPrinter.SetValue(sVal)
            ButtonEditFormsPrinter.Text = _formsPrinter.GetDisplayText
        End If

        sVal = AppOptions.GetOptionByWorkstation("endorse_printer")
        If Not sVal = "" Then
            _endorsementPrinter.SetValue(sVal)
            txtEndorsementPrinter.Text = _endorsementPrinter.GetDisplayText
        End If

        ' Receipt options store a format value, but the combo shows its name. Continuous and
        ' Letter are stored literally and shown as is, and a value with no matching entry is shown
        ' raw.
        sVal = AppOptions.GetOptionByWorkstation("receipt_size")
        If Not sVal = "" Then
            If Not sVal = "Continuous" _
             And Not sVal = "Letter" Then
                For Each np In _receipts
                    If np.Value = sVal Then
                        sVal = np.Name
                        Exit For
                    End If
                Next
            End If
            cboReceiptSize.Text = sVal
        End If

        sVal = AppOptions.GetOptionByWorkstation("email_receipt_size")
        If Not sVal = "" Then
            If Not sVal = "Continuous" _
            And Not sVal = "Letter" Then
                For Each np In _receipts
                    If np.Value = sVal Then
                        sVal = np.Name
                        Exit For
                    End If
                Next
            End If
            EmailReceiptTypeComboBox.Text = sVal
        End If

        sVal = AppOptions.GetOptionByWorkstation("suspended_receipt_size")
        If Not sVal = "" Then
            If Not sVal = "Continuous" _
            And Not sVal = "Letter" Then
                For Each np In _receipts
                    If np.Value = sVal Then
                        sVal = np.Name
                        Exit For
                    End If
                Next
            End If
            cboSuspendedReceiptSize.Text = sVal
        End If

        ' POA type and POA email format have no Continuous or Letter exception; every stored value
        ' is looked up in _receipts.
        sVal = AppOptions.GetOptionByWorkstation("poa_type")
        If Not sVal = "" Then
            For Each np In _receipts
                If np.Value = sVal Then
                    sVal = np.Name
                    Exit For
                End If
            Next
            cboPOAType.Text = sVal
        End If

        sVal = AppOptions.GetOptionByWorkstation("poa_email_format")
        If Not sVal = "" Then
            For Each np In _receipts
                If np.Value = sVal Then
                    sVal = np.Name
                    Exit For
                End If
            Next
            POAEmailFormatCombobox.Text = sVal
        End If

        ' Boolean options are stored as "yes" or "no"; anything other than "yes", including an
        ' empty string, reads as unchecked.
        chkScan.Checked = (AppOptions.GetOptionByWorkstation("require_login_batchscan") = "yes")
        chkReceipt.Checked = (AppOptions.GetOptionByWorkstation("require_login_addreceipt") = "yes")

        sVal = AppOptions.GetOptionByWorkstation("blank_page_threshold")
        If sVal <> "" Then
            txtBlankPageThreshold.Text = sVal
        Else
            txtBlankPageThreshold.Text = "0.30"
        End If

        ' Titles
        sVal = AppOptions.GetOptionByWorkstation(CSA.Titles.Options.Keys.TitlePrinter)
        If Not sVal = "" Then
            _titlePrinter.SetValue(sVal)
            txtTitlePrinter.Text = _titlePrinter.GetDisplayText
        End If

        sVal = AppOptions.GetOptionByWorkstation(CSA.Titles.Options.Keys.ApplicationPrinter)
        If Not sVal = "" Then
            _applicationPrinter.SetValue(sVal)
            ApplicationPrinterEdit.Text = _applicationPrinter.GetDisplayText
        End If

        'print labels on receipt save
        chkPrintLabelOnSave.Checked = (AppOptions.GetOptionByWorkstation("print_label_onnew") = "yes")

        'print labels on receipt edit
        chkPrintLabelOnEdit.Checked = (AppOptions.GetOptionByWorkstation("print_label_onedit") = "yes")

        'print receipt on save
        chkPrintReceiptOnSave.Checked = (AppOptions.GetOptionByWorkstation("print_receipt_onnew") = "yes")

        'print receipt on edit
        chkPrintReceiptOnEdit.Checked = (AppOptions.GetOptionByWorkstation("print_receipt_onedit") = "yes")

        chkPrintPOAOnSave.Checked = (AppOptions.GetOptionByWorkstation("print_poa_onnew") = "yes")
        chkEndorseChecks.Checked = (AppOptions.GetOptionByWorkstation("print_endorsement") = "yes")
    End Sub

    ''' <summary>
    ''' Returns False without writing anything when _Validate fails. Printer options are written
    ''' even when empty, which clears them, but receipt and POA combos left blank are skipped, so
    ''' their earlier stored values stay.
    ''' </summary>
    Private Function _SaveSettings() As Boolean
        Dim bValid As Boolean = _Validate()
        If bValid = True Then
            'Save screen settings
            Dim val As NameValuePair
            Dim t As String

            AppOptions.SetOptionByWorkstation("display_dpi", CStr(tbDPI.Value))
            AppOptions.SetOptionByWorkstation("default_zoom", cboDefaultZoom.Text)

            AppOptions.SetOptionByWorkstation("doc_label_printer", _documentLabelPrinter.GetValue)
            AppOptions.SetOptionByWorkstation("doc_label_printer_secondary", _secondaryDocumentLabelPrinter.GetValue)
            AppOptions.SetOptionByWorkstation("return_label_printer", _returnLabelPrinter.GetValue)
            AppOptions.SetOptionByWorkstation("receipt_printer", _receiptPrinter.GetValue)
            'Set forms printer option
            AppOptions.SetOptionByWorkstation("doc_forms_printer", _formsPrinter.GetValue)
            AppOptions.SetOptionByWorkstation("endorse_printer", _endorsementPrinter.GetValue)
            ' The checkbox rules have already cleared any box whose printer or format is missing,
            ' so those are saved as "no".
            AppOptions.SetOptionByWorkstation("print_label_onnew", If(chkPrintLabelOnSave.Checked, "yes", "no"))
            AppOptions.SetOptionByWorkstation("print_label_onedit", If(chkPrintLabelOnEdit.Checked, "yes", "no"))
            AppOptions.SetOptionByWorkstation("print_receipt_onnew", If(chkPrintReceiptOnSave.Checked, "yes", "no"))
            AppOptions.SetOptionByWorkstation("print_receipt_onedit", If(chkPrintReceiptOnEdit.Checked, "yes", "no"))

            AppOptions.SetOptionByWorkstation("print_poa_onnew", If(chkPrintPOAOnSave.Checked, "yes", "no"))
            AppOptions.SetOptionByWorkstation("print_endorsement", If(chkEndorseChecks.Checked, "yes", "no"))


            ' Turns the shown name back into its stored value. Contains and the indexer use the
            ' combo text as the collection key; Continuous, Letter and any text that is not a key
            ' are saved as shown.
            t = cboReceiptSize.Text
            If Not t = "" Then
                If Not t = "Continuous" _
                And Not t = "Letter" _
                And _receipts.Contains(t) Then
                    val = CType(_receipts(t), NameValuePair)
                    t = val.Value
                End If
                AppOptions.SetOptionByWorkstation("receipt_size", t)
            End If

            t = EmailReceiptTypeComboBox.Text
            If Not t = "" Then
                If Not t = "Continuous" _
                And Not t = "Letter" _
                And _receipts.Contains(t) Then
                    val = CType(_receipts(t), NameValuePair)
                    t = val.Value
                End If
                AppOptions.SetOptionByWorkstation("email_receipt_size", t)
            End If

            t = cboSuspendedReceiptSize.Text
            If Not t = "" Then
                If Not t = "Continuous" _
                And Not t = "Letter" _
                And _receipts.Contains(t) Then
                    val = CType(_receipts(t), NameValuePair)
                    t = val.Value
                End If
                AppOptions.SetOptionByWorkstation("suspended_receipt_size", t)
            End If

            ' As for the receipt combos, but without the Continuous and Letter exception.
            t = cboPOAType.Text
            If Not t = "" Then
                If _receipts.Contains(t) Then
                    val = CType(_receipts(t), NameValuePair)
                    t = val.Value
                End If
                AppOptions.SetOptionByWorkstation("poa_type", t)
            End If

            t = POAEmailFormatCombobox.Text
            If Not t = "" Then
                If _receipts.Contains(t) Then
                    val = CType(_receipts(t), NameValuePair)
                    t = val.Value
                End If
                AppOptions.SetOptionByWorkstation("poa_email_format", t)
            End If

            ' Stored as "yes" or "no", the same form _LoadSettings compares against.
            AppOptions.SetOptionByWorkstation("require_login_batchscan", CStr(IIf(chkScan.Checked = True, "yes", "no")))
            AppOptions.SetOptionByWorkstation("require_login_addreceipt", CStr(IIf(chkReceipt.Checked = True, "yes", "no")))

            ' Saved as the box text; when the box was edited, that is the clamped two-decimal text
            ' left by txtBlankPageThreshold_Validating.
            t = txtBlankPageThreshold.Text
            AppOptions.SetOptionByWorkstation("blank_page_threshold", t)

            AppOptions.SetOptionByWorkstation(CSA.Titles.Options.Keys.TitlePrinter, _titlePrinter.GetValue)
            AppOptions.SetOptionByWorkstation(CSA.Titles.Options.Keys.ApplicationPrinter, _applicationPrinter.GetValue)
        End If
        Return bValid
    End Function

    ''' <summary>
    ''' Cross-checks receipt printer, receipt type and POA type. A printer without a type asks for
    ''' Receipt Type. A type without a printer asks for Receipt Printer and sets bHandled, which
    ''' suppresses the POA message because it would ask for the same printer. A POA type with
    ''' neither printer nor type asks for a receipt printer for POA receipts.
    ''' </summary>
    Private Function _Validate() As Boolean
        Dim bRetVal As Boolean = True
        Dim bExists As Boolean = Not String.IsNullOrWhiteSpace(txtReceiptPrinter.Text)
        Dim bReceiptSize As Boolean = (Not cboReceiptSize.SelectedItem Is Nothing)
        Dim bPOATypeExists As Boolean = ((Not cboPOAType Is Nothing AndAlso cboPOAType.SelectedItem IsNot Nothing))
        Dim sb As New System.Text.StringBuilder
        Dim bHandled As Boolean = False

        If bExists AndAlso Not bReceiptSize Then
            bRetVal = False
            sb.Append("Please enter a value for Receipt Type.")
        End If

        If bReceiptSize AndAlso Not bExists Then
            bRetVal = False
            sb.Append("Please enter a value for Receipt Printer.")
            bHandled = True
        End If

        If bPOATypeExists AndAlso Not bExists AndAlso Not bHandled Then
            If bRetVal = False Then
                sb.Append(Environment.NewLine)
            End If
            bRetVal = False
            sb.Append("Please select a receipt printer in order to print POA receipts.")
        End If

        If bRetVal = False Then
            ' Focus goes to the receipt type combo after the message, whichever rule failed.
            Dim result As DialogResult = MessageBox.Show(Me, sb.ToString, "Workstation Settings", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If result = DialogResult.OK Then
                cboReceiptSize.Focus()
            End If
        End If
        Return bRetVal
    End Function

    Private Sub _LoadReceipts()
        Dim np As NameValuePair

        ' Clearing first keeps repeated calls from duplicating items. If GetReceiptList throws,
        ' the combos stay empty and _receipts keeps its earlier collection.
        cboReceiptSize.Items.Clear()
        EmailReceiptTypeComboBox.Items.Clear()
        cboPOAType.Items.Clear()
        POAEmailFormatCombobox.Items.Clear()
        cboSuspendedReceiptSize.Items.Clear()
        _receipts = GetReceiptList()

        ' Continuous and Letter are fixed receipt-size choices outside the list; the email type
        ' gets only Letter, and list entries named Continuous are also kept out of it.
        cboReceiptSize.Items.Add("Continuous")
        cboReceiptSize.Items.Add("Letter")
        EmailReceiptTypeComboBox.Items.Add("Letter")

        For Each np In _receipts
            cboReceiptSize.Items.Add(np.Name)
            If Not np.Name = "Continuous" Then
                EmailReceiptTypeComboBox.Items.Add(np.Name)
            End If
            cboPOAType.Items.Add(np.Name)
            POAEmailFormatCombobox.Items.Add(np.Name)
            cboSuspendedReceiptSize.Items.Add(np.Name)
        Next
    End Sub

    ''' <summary>
    ''' Divides the primary screen's pixel diagonal by the physical diagonal in inches. Example:
    ''' 1920x1080 gives sqrt(3686400 + 1166400), about 2202.9 pixels; on a 24-inch monitor 2202.9 /
    ''' 24 is about 91.8, which CLng rounds to 92.
    ''' </summary>
    Private Function _CalculateDpi(ByVal dMonitorDiag As Double) As Double
        Dim lScreenDiag As Long, lWidth As Long, lHeight As Long

        lWidth = Screen.PrimaryScreen.Bounds.Width
        lHeight = Screen.PrimaryScreen.Bounds.Height

        lScreenDiag = CLng(Math.Sqrt((lWidth * lWidth) + (lHeight * lHeight)) / dMonitorDiag)

        Return lScreenDiag
    End Function

    ''' <summary>
    ''' Clearing Checked as well as disabling means a checkbox that cannot apply is saved as "no".
    ''' </summary>
    Private Sub _SetDocumentPrinterLabelCheckboxStates()
        If String.IsNullOrWhiteSpace(txtDocLabelPrinter.Text) AndAlso
            String.IsNullOrWhiteSpace(_txtSecondaryDocPrinter.Text) Then
            chkPrintLabelOnSave.Checked = False
            chkPrintLabelOnEdit.Checked = False
            chkPrintLabelOnSave.Enabled = False
            chkPrintLabelOnEdit.Enabled = False
        Else
            chkPrintLabelOnSave.Enabled = True
            chkPrintLabelOnEdit.Enabled = True
        End If
    End Sub

    Private Sub _SetRecepitPrinterCheckboxStates()
        ' Receipt printing needs both a receipt printer and a selected receipt size.
        If String.IsNullOrWhiteSpace(txtReceiptPrinter.Text) OrElse cboReceiptSize.SelectedItem Is Nothing Then
            chkPrintReceiptOnSave.Checked = False
            chkPrintReceiptOnEdit.Checked = False
            chkPrintReceiptOnSave.Enabled = False
            chkPrintReceiptOnEdit.Enabled = False
        Else
            chkPrintReceiptOnSave.Enabled = True
            chkPrintReceiptOnEdit.Enabled = True
        End If
    End Sub

    Private Sub _SetEndorsementPrinterCheckboxStates()
        ' Check endorsement is possible only once an endorsement printer is chosen.
        If String.IsNullOrWhiteSpace(txtEndorsementPrinter.Text) Then
            chkEndorseChecks.Checked = False
            chkEndorseChecks.Enabled = False
        Else
            chkEndorseChecks.Enabled = True
        End If
    End Sub

    Private Sub _SetPOATypeCheckboxStates()
        ' POA receipts print on the receipt printer, so this needs that printer and a selected POA
        ' type.
        If cboPOAType.SelectedItem Is Nothing OrElse String.IsNullOrWhiteSpace(txtReceiptPrinter.Text) Then
            chkPrintPOAOnSave.Checked = False
            chkPrintPOAOnSave.Enabled = False
        Else
            chkPrintPOAOnSave.Enabled = True
        End If
    End Sub
End Class
End Namespace
