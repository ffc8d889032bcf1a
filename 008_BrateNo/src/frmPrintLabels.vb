' Lets the user pick a label, department, printer and page range, then validates the input and
' prints labels. On load it fills the label and department lists and picks the label printer from
' the user's option, falling back to the workstation option. It then registers several controls
' with a state serializer and restores their saved state. The Close button saves that state under
' the same per-user key. The print button acts as Print or Cancel depending on its caption, and a
' print run keeps the inputs disabled until it returns.
Namespace BrateNo
Public Class frmPrintLabels
    ''' <summary>
    ''' Set to True when the print button is clicked while its caption reads "Cancel".
    ''' </summary>
    Private bCancel As Boolean
    ''' <summary>
    ''' Holds the printer definition shown in txtDocLabelPrinter; it is seeded on load and replaced
    ''' when the printer dialog returns OK.
    ''' </summary>
    Private mDocLabelPrinterSecondary As New PrinterDefinition
    ''' <summary>
    ''' Only assigned from the printer dialog, and its value is what gets stored as the user's
    ''' printer option.
    ''' </summary>
    Private mDocLabelPrinterUtilityUser As New PrinterDefinition

    Private _controlStateManager As New ControlStateSerialization
    Private _controlState As String = String.Empty
    ''' <summary>
    ''' Per-user option key for the serialized control state; it is read in Load and written by
    ''' btnClose_Click.
    ''' </summary>
    Private Const PrintFormStateKey As String = "printLabels_control_state"

    Private _formSerializer As New ControlStateSerialization

    Private Sub frmPrintLabels_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        Dim sSelectedLabel As String = CStr(cboLabels.SelectedValue)

        MessageBox.Show("Selected: " & sSelectedLabel)
    End Sub

    Private Sub frmPrintLabels_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LoadLabels()
        LoadDepartments()

        ' The per-user printer wins; the workstation option is only consulted when the user has
        ' none.
        Dim utilityUserPrinterName As String = AppOptions.GetOptionByUser("doc_label_printer_utility_user", CurrentUser.UserID)

        If String.IsNullOrEmpty(utilityUserPrinterName) Then
            utilityUserPrinterName = AppOptions.GetOptionByWorkstation("doc_label_printer")
        End If

        ' With both options empty the text box stays blank and the printer definition keeps its
        ' default.
        If Not String.IsNullOrEmpty(utilityUserPrinterName) Then
            mDocLabelPrinterSecondary.SetValue(utilityUserPrinterName)
            txtDocLabelPrinter.Text = mDocLabelPrinterSecondary.GetDisplayText()
        End If

        ' Controls must be registered before SetState so the restored state reaches them, and the
        ' combos are already bound above so saved selections can match their items.
        _controlStateManager.AddControl(cboLabels)
        _controlStateManager.AddControl(chkOverrideLabel)
        _controlStateManager.AddControl(txtDocLabelPrinter)
        _controlStateManager.AddControl(radPageRange)
        _controlStateManager.AddControl(radAllPages)
        _controlStateManager.AddControl(DepartmentComboBox)

        Dim savedState As String = AppOptions.GetOptionByUser(PrintFormStateKey, CurrentUser.UserID)
        If Not String.IsNullOrEmpty(savedState) Then
            _controlState = savedState
            _controlStateManager.SetState(_controlState)
        End If

    End Sub

    Private Sub radAllPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAllPages.CheckedChanged
        UpdateRangeState()
    End Sub

    Private Sub radPageRange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPageRange.CheckedChanged
        UpdateRangeState()
    End Sub

    ''' <summary>
    ''' The page boxes are editable only for a page range; "all pages" disables both.
    ''' </summary>
    Public Sub UpdateRangeState()
        Dim isRange As Boolean = radPageRange.Checked
        txtPageFrom.Enabled = isRange
        txtPageTo.Enabled = isRange
    End Sub

    Public Sub LoadLabels()
        Dim label_list As Collection = GetLabelList()

        ' An empty list leaves cboLabels unbound and disables the override checkbox, so no label
        ' can be forced.
        If label_list.Count = 0 Then
            chkOverrideLabel.Enabled = False
        Else
            cboLabels.DataSource = label_list
            cboLabels.DisplayMember = "Name"
            cboLabels.ValueMember = "Value"
        End If
    End Sub

    Private Sub LoadDepartments()

        Using DB = New ServerDataDC

            ' Limits departments to those linked to the current user through UserDepts.
            Dim qry = From d In DB.Departments
                      Join ud In DB.UserDepts
                      On d.DeptID Equals ud.DeptID
                      Where ud.UserID = CurrentUser.UserID
                      Select d

            Dim departmentList As Generic.List(Of Department) = qry.ToList

            'Add a blank first Item for "All"
            departmentList.Insert(0, New Department() With {.DeptName = "", .DeptID = 0})

            ' Display and value members are set before DataSource so the binding uses them at
            ' once.
            DepartmentComboBox.DisplayMember = "DeptName"
            DepartmentComboBox.ValueMember = "DeptID"

            DepartmentComboBox.DataSource = departmentList
        End Using


    End Sub

    ''' <summary>
    ''' With the override checked, no per-document label is looked up and Nothing is returned;
    ''' otherwise LabelController supplies the label for docId.
    ''' </summary>
    Private Function getInstrumentLabel(ByVal docId As Integer) As LabelContract

        If chkOverrideLabel.Checked = True Then
            Return Nothing
        Else
            Return LabelController.GetPrintableLabelForDocument(docId)
        End If

    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' The caption doubles as the mode: DoPrint sets it to "Cancel" for the run and back to
        ' "Print" afterwards.
        If btnPrint.Text = "Print" Then

            DoPrint()

        Else ' Click to cancel
            bCancel = True

        End If
    End Sub

    ''' <summary>
    ''' Locks the inputs, prints only if IsFormValid passes, then restores each control from the
    ''' current selections.
    ''' </summary>
    Public Sub DoPrint()
        txtDocFrom.Enabled = False
        txtDocTo.Enabled = False
        chkOverrideLabel.Enabled = False
        cboLabels.Enabled = False
        txtPageFrom.Enabled = False
        txtPageTo.Enabled = False
        radAllPages.Enabled = False
        radPageRange.Enabled = False

        btnClose.Enabled = False
        btnPrint.Text = "Cancel"

        If Me.IsFormValid = True Then
            ' Print labels
            PrintLabels()
        End If

        btnPrint.Text = "Print"

        txtDocFrom.Enabled = True
        txtDocTo.Enabled = True
        ' Matches LoadLabels and chkOverrideLabel_CheckedChanged: override needs labels, and the
        ' combo follows the checkbox.
        chkOverrideLabel.Enabled = cboLabels.Items.Count > 0
        cboLabels.Enabled = chkOverrideLabel.Checked
        txtPageFrom.Enabled = radPageRange.Checked
        txtPageTo.Enabled = radPageRange.Checked
        radAllPages.Enabled = True
        radPageRange.Enabled = True
        btnClose.Enabled = True
    End Sub


    ''' <summary>
    ''' Collects every failure before showing one warning dialog. For example, a range of 5 to 3
    ''' gives Val("3") &lt; Val("5") and the ending-page warning, while non-numeric text yields 0
    ''' and fails the starting-page check.
    ''' </summary>
    Public Function IsFormValid() As Boolean
        Dim warnList As New frmWarnList
        Dim isValid As Boolean = True

        ' Requires either a document number or a start date.
        If (txtDocFrom.Text.Trim = "" And (DateAndTimeControl1.StartDatePicker.Text.Trim = "")) Then
            isValid = False
            warnList.AddWarning("Enter a document number or record date range.", True, -1)
        End If

        If radPageRange.Checked Then
            If Val(txtPageFrom.Text) < 1 Then
                isValid = False
                warnList.AddWarning("Enter a valid starting page.", True, -1)
            End If

            If Val(txtPageTo.Text) < Val(txtPageFrom.Text) Then
                isValid = False
                warnList.AddWarning("Ending page must be greater than or equal to the starting page.", True, -1)
            End If
        End If

        If Not isValid Then
            warnList.ShowDialog(Me)
        End If

        warnList.Dispose()
        Return isValid
    End Function


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' State is saved only through this button, so closing the form any other way keeps the
        ' previous saved state.
        Dim controlState As String = _controlStateManager.GetState()

        AppOptions.SetOptionByUser(PrintFormStateKey, CurrentUser.UserID, controlState, Nothing)

        Me.Close()
    End Sub

    Private Sub chkOverrideLabel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOverrideLabel.CheckedChanged
        cboLabels.Enabled = chkOverrideLabel.Checked
    End Sub

    Private Sub txtDocLabelPrinter_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDocLabelPrinter.ButtonClick
        Dim frmChildForm As New frmPrinter

        ' The dialog starts from the current definition; on OK both fields take its result, and
        ' the value is saved under the key Load checks first.
        frmChildForm.PrinterDef = mDocLabelPrinterSecondary

        If frmChildForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            mDocLabelPrinterSecondary = frmChildForm.PrinterDef
            mDocLabelPrinterUtilityUser = frmChildForm.PrinterDef
            txtDocLabelPrinter.Text = mDocLabelPrinterSecondary.GetDisplayText()

            AppOptions.SetOptionByUser("doc_label_printer_utility_user", CurrentUser.UserID, mDocLabelPrinterUtilityUser.GetValue(), Nothing)

        End If

    End Sub

End Class
End Namespace
