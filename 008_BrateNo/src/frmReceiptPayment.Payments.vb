' Manages the payment half of the receipt payment form. It keeps the payment rows in
' _paymentsTable and recalculates proof (receipt total minus payments) and change due after every
' add or delete. While "same as customer" is checked, the return-to address follows the customer
' address. Add or Enter validates an amount and stores it as a row; OK validates, then passes
' customer, return-to, payments and refund either to MyReceipt when it is set or to the owning
' frmReceipt. The _settingReturnTo flag stops the return-to sync from re-entering while those
' fields are written by code.
Imports BrateNo.Common.POCO

Namespace BrateNo
Partial Public Class frmReceiptPayment
    Inherits BratenoFormTemplate


    ''' <summary>
    ''' Fills the customer address, email and email-receipt default from the matching Customers row.
    ''' When no row matches, the fields keep whatever they held. The charge flag comes from the
    ''' Credit or Debit columns. The print-labels box is only set outside EditMode, so a receipt
    ''' being edited keeps its own setting.
    ''' </summary>
    Private Sub _LoadCustomerAddress(ByVal customerIdToLoad As Integer)
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        cn.ConnectionString = modMain.DBConStr
        cn.Open()
        Dim sp As String = "SELECT * FROM Customers WHERE CustomerID = " & customerIdToLoad
        Dim dr As OleDb.OleDbDataReader
        cm.Connection = cn
        cm.CommandText = sp
        dr = cm.ExecuteReader
        Dim available As Boolean = dr.Read
        If available = True Then
            TextBoxCustomerAddress1.Text = dr("Address1") & ""
            TextBoxCustomerAddress2.Text = dr("Address2") & ""
            TextBoxCustomerCity.Text = dr("City") & ""
            ComboBoxCustomerState.Text = dr("State") & ""
            TextBoxCustomerZip.Text = dr("Zip") & ""
            TextBoxCustomerEmailAddress.Text = dr("EMail") & ""
            ' Appending "" turns a DBNull column into an empty string, so a null EmailReceipts
            ' value is not "True" and DefaultEmail becomes False.
            DefaultEmail = ((dr("EmailReceipts") & "") = "True")
            ' The variable is reused here and now means the Credit or Debit column compares equal
            ' to True; it decides whether On Account payments are allowed.
            available = (dr("Credit") & "") = True Or (dr("Debit") & "") = True
            If available = True Then
                _isChargeCustomer = True
            Else
                _isChargeCustomer = False
            End If

            If Not EditMode Then
                ' Only the exact text "False" clears the box; any other value, including a null
                ' column read as "", checks it.
                If (dr("PrintReturnLabels") & "") = "False" Then
                    chkPrintReturnLabels.Checked = False
                Else
                    chkPrintReturnLabels.Checked = True
                End If
            End If
        End If

        ' Releases the reader, the command and then the connection; the reader is closed before
        ' its connection.
        dr.Close()
        cm.Dispose()
        cn.Close()
        cn.Dispose()
    End Sub
    ''' <summary>
    ''' Removes every On Account row and then recalculates the proof. Rows are gathered into delList
    ''' first and deleted in a second loop, so the Rows collection is not changed while it is being
    ''' enumerated.
    ''' </summary>
    Private Sub _RemoveOnAccounts()
        Dim delList As New Collection
        Dim aRow As DataRow
        For Each aRow In _paymentsTable.Rows
            If aRow("PaymentType") = "On Account" Then
                delList.Add(aRow)
            End If
        Next
        If delList.Count > 0 Then
            ' The toast appears only when at least one row is actually removed.
            ShowToast("Customer account not set up for charging.  On account payments have been removed.", 4000)
        End If
        For Each aRow In delList
            aRow.Delete()
        Next
        _CalcProof()
    End Sub

    ''' <summary>
    ''' Looks up city and state once the zip reaches five characters, but only when both are blank,
    ''' so values the user typed are not overwritten. It then copies the zip to the return-to zip.
    ''' </summary>
    Private Sub txtZip_ValueChanged(sender As Object, e As EventArgs) Handles TextBoxCustomerZip.ValueChanged
        If TextBoxCustomerZip.TextLength = 5 Then
            If TextBoxCustomerCity.Text = "" And ComboBoxCustomerState.Text = "" Then
                Dim cityState As EnumsAndStructs.CityState = modMain.GetCityStateFromZip(TextBoxCustomerZip.Text)
                TextBoxCustomerCity.Text = cityState.City
                ComboBoxCustomerState.Text = cityState.State
            End If
        End If
        _SyncReturnTo(sender)
    End Sub

    ''' <summary>
    ''' A checked box locks the return-to fields because they mirror the customer. While the form is
    ''' loading only the enabled state changes; no values are copied or cleared.
    ''' </summary>
    Private Sub chkSameAsCustomer_CheckedChanged(sender As Object, e As EventArgs) Handles chkSameAsCustomer.CheckedChanged
        Dim enableTo As Boolean
        If chkSameAsCustomer.Checked Then
            enableTo = False
        Else
            enableTo = True
        End If
        ReturnNameComboBox.Enabled = enableTo
        txtReturnAdd1.Enabled = enableTo
        txtReturnAdd2.Enabled = enableTo
        txtReturnCity.Enabled = enableTo
        cboReturnState.Enabled = enableTo
        txtReturnZip.Enabled = enableTo

        If _formLoading Then
            Return
        End If

        If chkSameAsCustomer.Checked Then
            _SyncReturnTo()
        Else
            ' With the flag set, any _SyncReturnTo call raised while these fields are emptied
            ' returns at once.
            _settingReturnTo = True
            ReturnNameComboBox.SelectedItem = Nothing
            ReturnNameComboBox.Text = ""
            txtReturnAdd1.Text = ""
            txtReturnAdd2.Text = ""
            txtReturnCity.Text = ""
            cboReturnState.Text = ""
            txtReturnZip.Text = ""
            _settingReturnTo = False
        End If
    End Sub

    ''' <summary>
    ''' Copies customer data into the return-to fields. It does nothing when a sync is already
    ''' running or the box is unchecked. With no sender, it copies the whole address and the name,
    ''' taken from foundCustomer when given and otherwise from cboName. With a sender, it copies
    ''' only the field that matches the control that changed.
    ''' </summary>
    Private Sub _SyncReturnTo(Optional sender As Control = Nothing, Optional foundCustomer As Common.POCO.Customer = Nothing)
        If _settingReturnTo Or Not chkSameAsCustomer.Checked Then
            Return
        End If

        _settingReturnTo = True
        _syncingReturn = True

        If sender Is Nothing Then
            ' BeginUpdate and EndUpdate hold back combo redraws while the name is reset and
            ' rewritten.
            ReturnNameComboBox.BeginUpdate()
            ReturnNameComboBox.Text = ""
            ReturnNameComboBox.SelectedItem = Nothing
            ReturnNameComboBox.SelectedItem = Nothing
            If foundCustomer Is Nothing Then
                ReturnNameComboBox.Text = cboName.Text
            Else
                ReturnNameComboBox.Text = foundCustomer.Name
            End If
            txtReturnAdd1.Text = TextBoxCustomerAddress1.Text
            txtReturnAdd2.Text = TextBoxCustomerAddress2.Text
            txtReturnCity.Text = TextBoxCustomerCity.Text
            cboReturnState.Text = ComboBoxCustomerState.Text
            txtReturnZip.Text = TextBoxCustomerZip.Text
            ReturnNameComboBox.EndUpdate()
        Else
            ' A sender that is not one of the five customer address controls copies nothing.
            If sender.Equals(TextBoxCustomerAddress1) Then
                txtReturnAdd1.Text = TextBoxCustomerAddress1.Text
            ElseIf sender.Equals(TextBoxCustomerAddress2) Then
                txtReturnAdd2.Text = TextBoxCustomerAddress2.Text
            ElseIf sender.Equals(TextBoxCustomerCity) Then
                txtReturnCity.Text = TextBoxCustomerCity.Text
            ElseIf sender.Equals(ComboBoxCustomerState) Then
                cboReturnState.Text = ComboBoxCustomerState.Text
            ElseIf sender.Equals(TextBoxCustomerZip) Then
                txtReturnZip.Text = TextBoxCustomerZip.Text
            End If

        End If

        _syncingReturn = False
        _settingReturnTo = False
    End Sub

    ''' <summary>
    ''' Checks run in order: validation, then the refund reference, which is needed only when change
    ''' is due. The state is saved and the form closed only when _ProcessPayments succeeds.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If Not _Validates() Then
            Return
        End If

        If _isRefundRefRequired And Val(txtChangeDue.Text & "") > 0 And txtRefundReference.Text.Trim = "" Then
            MessageBox.Show("Refund reference field is required. Please enter the reference info.", "Refund Reference", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtRefundReference.Focus()
            Return
        End If

        If _ProcessPayments() Then
            DialogResult = DialogResult.OK
            _SaveState()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Has two paths, chosen by Owner. With no owner it checks a zero proof, a customer name, the
    ''' email format and the refund reference. With an owner it checks only the email. Every failing
    ''' rule adds a line to one warning list, which is shown once, and the result is True only when
    ''' nothing was added.
    ''' </summary>
    Private Function _Validates() As Boolean
        If Owner Is Nothing Then
            Dim warnList As New frmWarnList
            Dim isValid As Boolean = True

            Dim proofValue As Decimal
            ' The label holds Format "Currency" text, read back with its symbol, sign or
            ' parentheses; only a label that parses to a non-zero value raises the warning.
            If Decimal.TryParse(lblProof.Text, System.Globalization.NumberStyles.Currency, System.Globalization.CultureInfo.CurrentCulture, proofValue) AndAlso proofValue <> 0 Then
                warnList.AddWarning("Payments should equal charges. Proof must be zero.", True, -1)
                isValid = False
            End If

            ' The email is checked only when a name exists, so a blank name reports one warning
            ' instead of two.
            If String.IsNullOrEmpty(cboName.Text) Then
                warnList.AddWarning("Customer information has not been entered.", True, -1)
                isValid = False
            ElseIf TextBoxCustomerEmailAddress.Text.Trim <> "" AndAlso Not IsValidEmail(TextBoxCustomerEmailAddress.Text) Then
                warnList.AddWarning("Email address is invalid.", True, -1)
                isValid = False
            End If

            If _isRefundRefRequired And String.IsNullOrEmpty(txtRefundReference.Text) And Val(txtChangeDue.Text & "") > 0 Then
                warnList.AddWarning("Refund reference is required.", True, -1)
                isValid = False
            End If

            ' The warning dialog is shown only on failure, and it is modal, so the return value
            ' waits for the user to close it.
            If Not isValid Then warnList.ShowDialog()
            Return isValid

        Else
            Using warnList As New frmWarnList
                Dim isValid As Boolean = True

                If TextBoxCustomerEmailAddress.Text.Trim <> "" AndAlso Not IsValidEmail(TextBoxCustomerEmailAddress.Text) Then
                    warnList.AddWarning("Email address is invalid.", True, -1)
                    isValid = False
                End If

                If Not isValid Then warnList.ShowDialog()
                Return isValid
            End Using
        End If


    End Function

    ''' <summary>
    ''' Delegates to _ProcessPaymentsToReceipt when MyReceipt is set. Otherwise it requires a refund
    ''' type whenever the type box is enabled, adds any change due as a negative row, and writes the
    ''' customer, return-to and payment data onto the owning frmReceipt. Example: change due 5.00
    ''' with refund type "Cash" appends a row ("Cash", -5.00, reference).
    ''' </summary>
    Private Function _ProcessPayments() As Boolean
        If MyReceipt IsNot Nothing Then
            Return _ProcessPaymentsToReceipt()
        End If

        Dim ci As EnumsAndStructs.CustomerInfo
        Dim selectedCustomer As Common.POCO.Customer
        Dim newRow As DataRow

        selectedCustomer = cboName.SelectedItem

        If cboRefundType.Enabled And cboRefundType.SelectedIndex < 0 Then
            MessageBox.Show("Please select a refund type.", "Refund Type", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If Val(txtChangeDue.Text & "") > 0 Then
            newRow = _paymentsTable.NewRow
            newRow("PaymentType") = cboRefundType.Text
            newRow("Amount") = CDec(txtChangeDue.Text) * -1
            newRow("Reference") = txtRefundReference.Text & String.Empty
            _paymentsTable.Rows.Add(newRow)
        End If

        Dim payRecForm As frmReceipt = Owner  ' This is always a frmReceipt form
        ' Resetting the structure clears every field before it is filled, so nothing from an
        ' earlier assignment carries over.
        ci = Nothing

        ci.CustomerID = CustomerID
        ci.Name = CustomerName
        ci.Address1 = TextBoxCustomerAddress1.Text & ""
        ci.Address2 = TextBoxCustomerAddress2.Text & ""
        ci.City = TextBoxCustomerCity.Text & ""
        ci.State = ComboBoxCustomerState.Text & ""
        ci.Zip = TextBoxCustomerZip.Text & ""
        ci.Email = TextBoxCustomerEmailAddress.Text & ""
        ' The email is also marked as default when the customer was typed instead of picked and an
        ' address was entered.
        ci.DefaultEmail = DefaultEmail Or (cboName.SelectedItem Is Nothing AndAlso TextBoxCustomerEmailAddress.Text <> "")
        payRecForm.ciCustomer = ci

        ' Reset again so the return-to value does not inherit the customer's ID, email or
        ' default-email fields.
        ci = Nothing
        ' When the cover panel shows, only the name is set, from the label text in title case, for
        ' example "MAIN OFFICE" becomes "Main Office"; the address fields stay at their defaults.
        If ReturnToCoverPanel.Visible Then
            'Set to either the customer or company when selected in receipt addition process 
            ci.Name = Threading.Thread.CurrentThread.CurrentCulture.TextInfo.ToTitleCase(SeeReceiptItemLabel.Text.ToLower)
        Else
            ci.Name = ReturnNameComboBox.Text & ""
            ci.Address1 = txtReturnAdd1.Text & ""
            ci.Address2 = txtReturnAdd2.Text & ""
            ci.City = txtReturnCity.Text & ""
            ci.State = cboReturnState.Text & ""
            ci.Zip = txtReturnZip.Text & ""
        End If

        payRecForm.ciReturnTo = ci

        ' Copy gives frmReceipt its own table, so later changes to this form's rows do not reach
        ' it.
        payRecForm.dtPayments = _paymentsTable.Copy
        payRecForm.dChange = Change
        payRecForm.sChangeType = cboRefundType.Text

        Return True
    End Function

    ''' <summary>
    ''' Writes the form's values straight into MyReceipt, with the same refund-type check. A refund
    ''' goes into Refunds as one negative entry instead of a payment row. Existing refunds are
    ''' replaced only when change is due; otherwise the list is left as it was.
    ''' </summary>
    Private Function _ProcessPaymentsToReceipt()
        Dim selectedCustomer As Common.POCO.Customer
        Dim aRow As DataRow
        Dim refund As Automation.Receipts.Refund
        Dim payment As Automation.Receipts.Payment

        If cboRefundType.Enabled And cboRefundType.SelectedIndex < 0 Then
            MessageBox.Show("Please select a refund type.", "Refund Type", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        selectedCustomer = cboName.SelectedItem

        If Val(txtChangeDue.Text & "") > 0 Then
            MyReceipt.Refunds.Clear()
            refund = New Automation.Receipts.Refund
            refund.RefundType = cboRefundType.Text
            refund.Amount = CDec(txtChangeDue.Text) * -1
            refund.Reference = txtRefundReference.Text & ""
            MyReceipt.Refunds.Add(refund)
        End If

        MyReceipt.Customer.ID = CustomerID

        ' Takes the selected customer's name when one was picked, and the typed text otherwise.
        MyReceipt.Customer.Name = If(selectedCustomer Is Nothing, cboName.Text, selectedCustomer.Name) & ""

        MyReceipt.Customer.Address1 = TextBoxCustomerAddress1.Text & ""
        MyReceipt.Customer.Address2 = TextBoxCustomerAddress2.Text & ""
        MyReceipt.Customer.City = TextBoxCustomerCity.Text & ""
        MyReceipt.Customer.State = ComboBoxCustomerState.Text & ""
        MyReceipt.Customer.Zip = TextBoxCustomerZip.Text & ""
        MyReceipt.Customer.Email = TextBoxCustomerEmailAddress.Text & ""

        ' A picked return-to entry is cast to Customer for its name; otherwise the typed combo
        ' text is used.
        MyReceipt.ReturnTo.Name = If(ReturnNameComboBox.SelectedItem Is Nothing, ReturnNameComboBox.Text & "", DirectCast(ReturnNameComboBox.SelectedItem, Common.POCO.Customer).Name)
        MyReceipt.ReturnTo.Address1 = txtReturnAdd1.Text & ""
        MyReceipt.ReturnTo.Address2 = txtReturnAdd2.Text & ""
        MyReceipt.ReturnTo.City = txtReturnCity.Text & ""
        MyReceipt.ReturnTo.State = cboReturnState.Text & ""
        MyReceipt.ReturnTo.Zip = txtReturnZip.Text & ""

        MyReceipt.Memo = MemoTextBox.Text

        ' Rebuilds Payments from every table row, so the receipt ends up holding exactly what the
        ' grid shows.
        MyReceipt.Payments.Clear()
        For Each aRow In _paymentsTable.Rows
            payment = New Automation.Receipts.Payment
            payment.Amount = CDec(aRow("Amount") & "")
            payment.PaymentType = aRow("PaymentType") & ""
            payment.Reference = aRow("Reference") & ""
            MyReceipt.Payments.Add(payment)
        Next

        Return True
    End Function

    ''' <summary>
    ''' Cancel also saves the form state but leaves DialogResult unset.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        _SaveState()
        Close()
    End Sub

    ''' <summary>
    ''' Sets proof to ReceiptTotal minus all payments. An overpayment becomes change unless an On
    ''' Account row exists; in that case the negative proof stays and shows red. Example: total 40,
    ''' cash 50 gives proof -10, change 10.00, proof 0.00 in green, refund type enabled. With an On
    ''' Account row present, the same numbers leave proof -10 in red and change 0.
    ''' </summary>
    Private Sub _CalcProof()
        Dim lpAlreadySet As Boolean = False
        _TotalPayments()
        _proof = ReceiptTotal - _paymentTotal
        For Each aRow As DataRow In _paymentsTable.Rows
            If aRow("PaymentType") = "On Account" Then
                lpAlreadySet = True
                Exit For
            End If
        Next
        If _proof < 0 Then
            If Not lpAlreadySet Then
                Change = Math.Abs(_proof)
                _proof = 0
            Else
                Change = 0
            End If
        Else
            Change = 0
        End If

        lblProof.Text = Format(_proof, "Currency")
        If _proof <> 0 Then
            lblProof.ForeColor = Color.Red
        Else
            lblProof.ForeColor = Color.Green
        End If

        If Change > 0 And Not lpAlreadySet Then
            cboRefundType.Enabled = True
            ' The refund type starts at ChangeType whenever change becomes available.
            cboRefundType.Text = ChangeType
        Else
            cboRefundType.Enabled = False
            cboRefundType.Text = ""
        End If

        ' Fixed two-decimal text, because other handlers read this box back with Val and CDec.
        txtChangeDue.Text = Format(Change, "0.00")

        ' The amount box is prefilled with the balance still owed, for example total 40 and
        ' payments 25 give 15.00; an overpaid receipt shows 0.00.
        If _proof >= 0 Then
            txtAmount.Text = Format(_proof, "0.00")
        Else
            txtAmount.Text = Format(0, "0.00")
        End If

    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        _AddPayment()
    End Sub

    ''' <summary>
    ''' Totals every row into _paymentTotal and, separately, the On Account rows into _onAccount.
    ''' That field is reset first, so repeated calls never add up twice.
    ''' </summary>
    Private Sub _TotalPayments()
        Dim amt As Decimal
        Dim PaymentTotal As Decimal = 0.0
        _onAccount = 0
        For Each aRow As DataRow In _paymentsTable.Rows
            amt = aRow("Amount")
            PaymentTotal += amt
            If aRow("PaymentType") = "On Account" Then
                _onAccount += amt
            End If
        Next
        _paymentTotal = PaymentTotal
        lblPayments.Text = Format(_paymentTotal, "Currency")
    End Sub

    ''' <summary>
    ''' Enter with a positive amount adds a payment. With a zero or blank amount it finishes the
    ''' form by calling _ProcessPayments directly, without running _Validates as the OK button does.
    ''' </summary>
    Private Sub txtReference_KeyDown(sender As Object, e As KeyEventArgs) Handles txtReference.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Val(txtAmount.Text) > 0.0 Then
                _AddPayment()
                e.Handled = True
            Else
                If _ProcessPayments() Then
                    DialogResult = DialogResult.OK
                    _SaveState()
                    Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Requires a numeric, positive amount and, when _isReferenceRequired is set, a reference. Cash
    ''' and On Account amounts merge into an existing row of the same type, while other types always
    ''' add a new row. Example: an existing Cash row of 20 plus a new Cash entry of 15 becomes one
    ''' Cash row of 35. Afterwards it recalculates, clears the reference, reloads the payment types
    ''' and reselects the amount.
    ''' </summary>
    Private Sub _AddPayment()
        Dim lpFound As Boolean = False
        Dim dr As DataRow
        Dim drNew As DataRow
        Dim sAmount As String

        If Not IsNumeric(txtAmount.Text.Trim) Then
            MessageBox.Show("Please enter an amount for this payment.", "Enter amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAmount.Focus()
            Return
        End If

        If CDec(txtAmount.Text.Trim) <= 0 Then
            MessageBox.Show("Please enter a positive amount for this payment.", "Enter amount", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtAmount.Focus()
            Return
        End If

        If _isReferenceRequired And txtReference.Text.Trim = "" Then
            MessageBox.Show("Reference field is required.  Please enter the reference info.", "Payment Reference", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtReference.Focus()
            Return
        End If

        'Handle 'On Account' or 'Cash' payment accordingly
        If cboPaymentType.Text = "On Account" Or cboPaymentType.Text = "Cash" Then
            ' Only the first matching row is increased, because the loop exits after the first
            ' match.
            For Each dr In _paymentsTable.Rows
                If dr("PaymentType") = cboPaymentType.Text Then
                    lpFound = True
                    With dr
                        sAmount = "Amount"
                        .Item(sAmount) += CDec(txtAmount.Text)
                    End With
                    Exit For
                End If
            Next
        End If

        If Not lpFound Then
            drNew = _paymentsTable.NewRow
            ' The payment type's ID comes from the Value of the selected NameValuePair, so a
            ' payment type must be selected here.
            drNew("PaymentTypeID") = CType(cboPaymentType.SelectedItem, NameValuePair).Value
            drNew("PaymentType") = cboPaymentType.Text
            drNew("Amount") = CDec(txtAmount.Text)
            drNew("Reference") = txtReference.Text
            _paymentsTable.Rows.Add(drNew)
        End If

        _CalcProof()
        txtReference.Text = ""
        _LoadPaymentTypes()
        txtAmount.Focus()
        Me.txtAmount.SelectAll()
    End Sub

    ''' <summary>
    ''' Behaves the same way as the Enter handling on the reference box.
    ''' </summary>
    Private Sub txtAmount_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAmount.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Val(txtAmount.Text) > 0.0 Then
                _AddPayment()
                e.Handled = True
            Else
                If _ProcessPayments() Then
                    DialogResult = DialogResult.OK
                    _SaveState()
                    Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each customer field handler passes itself as sender, so _SyncReturnTo copies only its
    ''' matching return-to field.
    ''' </summary>
    Private Sub txtAddress1_ValueChanged(sender As Object, e As EventArgs) Handles TextBoxCustomerAddress1.ValueChanged
        _SyncReturnTo(sender)
    End Sub

    Private Sub txtAddress2_ValueChanged(sender As Object, e As EventArgs) Handles TextBoxCustomerAddress2.ValueChanged
        _SyncReturnTo(sender)
    End Sub

    Private Sub txtCity_ValueChanged(sender As Object, e As EventArgs) Handles TextBoxCustomerCity.ValueChanged
        _SyncReturnTo(sender)
    End Sub

    Private Sub cboState_ValueChanged(sender As Object, e As EventArgs) Handles ComboBoxCustomerState.ValueChanged
        _SyncReturnTo(sender)
    End Sub

    ''' <summary>
    ''' Deletes only when exactly one row is selected, and passes False so the grid shows no
    ''' confirmation prompt; the proof and the buttons are then refreshed.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If ugPayments.Selected.Rows.Count = 1 Then
            ugPayments.Selected.Rows(0).Delete(False)
            _CalcProof()
            _UpdatePaymentButtons()
        End If
    End Sub

    ''' <summary>
    ''' Delete is enabled when any row is selected, though btnDelete_Click acts only on exactly one.
    ''' </summary>
    Private Sub _UpdatePaymentButtons()
        btnDelete.Enabled = ugPayments.Selected.Rows.Count > 0
    End Sub

    Private Sub ugPayments_AfterSelectChange(sender As Object, e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles ugPayments.AfterSelectChange
        _UpdatePaymentButtons()
    End Sub


    ''' <summary>
    ''' Deletions made directly in the grid also recalculate the proof and change.
    ''' </summary>
    Private Sub ugPayments_AfterRowsDeleted(sender As Object, e As EventArgs) Handles ugPayments.AfterRowsDeleted
        _CalcProof()
        _UpdatePaymentButtons()
    End Sub


    ''' <summary>
    ''' Normalizes the amount on leave, for example "12.5" becomes "12.50"; any non-numeric text
    ''' becomes "0.00".
    ''' </summary>
    Private Sub txtAmount_Leave(sender As Object, e As EventArgs) Handles txtAmount.Leave
        Dim amt As Decimal
        If IsNumeric(txtAmount.Text) Then
            amt = CDec(txtAmount.Text)
        Else
            amt = 0
        End If
        txtAmount.Text = Format(amt, "0.00")
    End Sub

    ''' <summary>
    ''' Applies the same five-character zip lookup to the return-to address when its city and state
    ''' are blank; nothing is copied back to the customer fields.
    ''' </summary>
    Private Sub txtReturnZip_ValueChanged(sender As Object, e As EventArgs) Handles txtReturnZip.ValueChanged
        If txtReturnZip.TextLength = 5 Then
            If txtReturnCity.Text = "" And cboReturnState.Text = "" Then
                Dim cityState As EnumsAndStructs.CityState = modMain.GetCityStateFromZip(txtReturnZip.Text)
                txtReturnCity.Text = cityState.City
                cboReturnState.Text = cityState.State
            End If
        End If
    End Sub
End Class
End Namespace
