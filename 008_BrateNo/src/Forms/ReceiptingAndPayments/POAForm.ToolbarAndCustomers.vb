' Drives the POA form's buttons and toolbar and loads the customer-related data the form depends
' on. Saving always validates first and then calls either the refund or the POA save routine,
' chosen by _refundMode. Unlocking checks the user's rights, the record's checkout state and
' whether its funds were already receipted. Picking a customer reloads contact details and,
' outside edit mode, clears payments and reloads payment types, outstanding charges and starting
' balances. Fields such as _poaBalance, _outstandingCharges, _totalPayments and _totalPayoffs are
' the shared state behind the live balance display.
Imports BrateNo.Resources
Imports BrateNo.Forms.Ancillary
Imports BrateNo.Common.POCO

Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Public Class POAForm
    Inherits BratenoFormTemplate

#Region "Event Handlers"

    ''' <summary>
    ''' Refund mode and POA mode run the same validate, save, save-state, close sequence; only the
    ''' save routine differs. When _ValidatePOA returns False nothing is saved and the form stays
    ''' open for correction.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If _refundMode Then
            ' in refund mode
            If _ValidatePOA() Then
                _SaveRefund()
                ' State is saved only after the record save and before Close, so it follows a
                ' completed save.
                _SaveState()
                Close()
            End If
        Else
            If _ValidatePOA() Then
                _SavePOA()
                _SaveState()
                Close()
            End If
        End If
    End Sub

    Private Sub btnVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoid.Click
        _StartVoid()
    End Sub

    ''' <summary>
    ''' Saves the same way as btnSave but keeps the form open. It resets for a new entry only if the
    ''' user holds "poa_add"; otherwise the saved record stays on screen and a rights message
    ''' appears.
    ''' </summary>
    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        If _refundMode Then
            If _ValidatePOA() Then
                _SaveRefund()

                ' check rights
                If CurrentUser.HasRights("poa_add") Then
                    ' reset
                    _StartNewPOA()
                Else
                    InsRightsMessage()
                End If
            End If
        Else
            If _ValidatePOA() Then
                _SavePOA()

                ' check rights
                If CurrentUser.HasRights("poa_add") Then
                    _StartNewPOA()

                Else
                    InsRightsMessage()
                End If
            End If
        End If
    End Sub

    Private Sub txtPOATime_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtPOATime.Leave
        ' Normalises whatever time text was typed once focus leaves the box.
        txtPOATime.Text = AutoFormatTime(txtPOATime.Text, False)
    End Sub

    Private Sub cboCashDrawers_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCashDrawers.SelectionChangeCommitted
        ' Val yields 0 for text that isn't numeric, so only a positive id replaces CashDrawerId.
        ' For example "3" sets 3, while "" gives 0 and leaves the current drawer unchanged.
        If Not cboCashDrawers.SelectedItem Is Nothing Then
            Dim drawer As Integer = CInt(Val(cboCashDrawers.SelectedValue.ToString()))
            If drawer > 0 Then
                Me.CashDrawerId = drawer
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the box as a two-decimal amount: "12.5" becomes "12.50", and any text that isn't
    ''' numeric becomes "0.00".
    ''' </summary>
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtAmount.Leave
        Dim amount As Decimal
        If IsNumeric(txtAmount.Text) Then
            amount = CDec(txtAmount.Text)
        Else
            amount = 0
        End If
        txtAmount.Text = Format(amount, "0.00")
    End Sub

    ''' <summary>
    ''' Both ValueChanged and AfterCloseUp run _SelectCustomer, so one pick can trigger it twice,
    ''' and each run reloads from the database.
    ''' </summary>
    Private Sub cboCustomer_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCustomer.ValueChanged
        _SelectCustomer()
    End Sub

    Private Sub cboCustomer_AfterCloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCustomer.AfterCloseUp
        _SelectCustomer()
    End Sub

    Private Sub tbbPrintPOA_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrintPOA.ItemClick
        _PrintPOA()
    End Sub

    Private Sub tbbViewDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbViewDetails.ItemClick
        ' Opens the event-log details for this receipt as a modeless window owned by this form.
        Dim infoForm As New frmDocInfo(EventLogItemType.Receipt, ReceiptId, Nothing)
        infoForm.StartPosition = FormStartPosition.CenterScreen
        infoForm.Show(Me)
    End Sub

    Private Sub tbbEndorseChecks_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbEndorseChecks.ItemClick
        Dim hasCheckPayment As Boolean = False
        ' Matches payment rows by the literal type name "Check", not by PaymentTypeID. Endorsement
        ' runs if at least one row matches.
        For Each saveRow As DataRow In _paymentsDataTable.Rows
            If saveRow("PaymentType") = "Check" Then
                hasCheckPayment = True
            End If
        Next saveRow
        If hasCheckPayment Then
            _EndorseChecks()
        Else
            MessageBox.Show("There is nothing paid by check on this POA.", "No check to Endorse")
        End If
    End Sub

    Private Sub tbbVoidPOA_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbVoidPOA.ItemClick
        _StartVoid()
    End Sub

    Private Sub tbbPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrint.ItemClick
        _PrintPOA()
    End Sub

    Private Sub tbbEmailPOA_ItemClick(ByVal sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbEmailPOA.ItemClick
        _EmailPOAReceipt(txtPOANum.Text)
    End Sub

    Private Sub frmPOA_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' DoEvents lets pending messages finish so the form is drawn before focus moves to the
        ' customer box.
        System.Windows.Forms.Application.DoEvents()
        cboCustomer.Focus()
    End Sub

    Private Sub tbbUnlock_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbUnlock.ItemClick
        ' Which right is checked depends on ownership. A POA created by another user needs
        ' "poa_edit_otheruser"; the user's own POA needs "poa_edit_own".
        Dim canEditOthers As Boolean = _userId <> CurrentUser.UserID AndAlso CurrentUser.HasRights("poa_edit_otheruser")
        Dim canEditOwn As Boolean = _userId = CurrentUser.UserID AndAlso CurrentUser.HasRights("poa_edit_own")
        If (canEditOthers OrElse canEditOwn) Then
            Dim checkoutState As CheckoutResponse = _CheckOut()
            ' If another session has the record checked out, the user is told who holds it and on
            ' which workstation, and the form stays locked.
            If checkoutState.IsCheckedOut Then
                MessageBox.Show("POA is currently checked out by " & checkoutState.UserFullName & " on " & checkoutState.Workstation & ".", "Receipt Checked Out", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Else
                ' HasChanges compares against the time the POA was opened. If it was modified
                ' since then, the details are reloaded and the timestamp is reset before
                ' unlocking. Cancel stops here with the form still locked.
                If checkoutState.HasChanges(_poaOpened) Then
                    If MessageBox.Show("This POA has been recently modified.  The POA details will be refreshed before unlocking.", "Unlock POA", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Cancel Then
                        Return
                    End If

                    ' refresh POA details
                    OpenPOA(ReceiptId)
                    _poaOpened = Now
                End If

                ' Check whether the POA funds were already applied to a receipt
                Dim receiptService As New Services.ReceiptService(SqlConnectionString)
                ' Once funds from this POA are applied to a receipt, only the receipt-level fields
                ' unlock and charges and payments stay read-only.
                _transactionsReceipted = receiptService.DoesPoaHaveReceipt(ReceiptId)
                If _transactionsReceipted Then
                    MessageBox.Show("Funds from this POA have been applied to a receipt.  Charges and payments cannot be edited.", "Receipted Transactions", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    _UnlockReceiptOnlyFields()
                Else
                    ' Set fields available to be edited
                    _SetLockedState(False)
                End If
                ' Marks the form unlocked and dirty, which also puts the "*" in the caption.
                _SetFormCaption(True)
                _isDirty = True
            End If
        Else
            InsRightsMessage()
        End If
    End Sub

    ''' <summary>
    ''' Saves in place. Unlike btnSave, this does not call _SaveState or close the form.
    ''' </summary>
    Private Sub tbbSave_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSave.ItemClick
        If _refundMode Then
            If _ValidatePOA() Then
                _SaveRefund()
            End If
        Else
            If _ValidatePOA() Then
                _SavePOA()
            End If
        End If
    End Sub

    Private Sub tbbCancel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCancel.ItemClick
        ' The charge list is emptied before OpenPOA refills it, so no stale rows remain. The dirty
        ' flag and caption are then reset, and _CheckIn(True) releases the checkout.
        lvwCharges.Items.Clear()
        OpenPOA(ReceiptId)
        _isDirty = False
        _SetFormCaption(False)
        _CheckIn(True)
    End Sub

#End Region

#Region "Helper Functions"
    ''' <summary>
    ''' Runs when a customer record changes. The selected customer is reloaded with a name check;
    ''' any other customer is only checked for removal from the list.
    ''' </summary>
    Private Sub _HandleCustomerInformationUpdated(ByVal customerid As Integer)
        If customerid = _selectedCustomerId Then
            _LoadCustomerInformation(customerid, True)
        Else
            _CheckForOtherCustomerRemovedFromDropDown(customerid)
        End If
    End Sub

    Private Sub _CheckForOtherCustomerRemovedFromDropDown(updatedCustomerId As Integer)
        Dim updatedCustomer As Customer = Nothing
        Using db As New ServerDataDC()
            ' Returns the customer only if it now fails the list's criteria: inactive (a null
            ' Active also counts), or neither Debit nor Credit. These mirror the filter in
            ' _LoadCustomers. If no row is returned, the list is left unchanged.
            Dim query = From c In db.Customers Where
                         c.CustomerID = updatedCustomerId And
                         ((Not c.Active.HasValue OrElse Not c.Active.Value) Or
                         (Not c.Debit.Value And Not c.Credit.Value))
                        Select c
            updatedCustomer = query.SingleOrDefault()
        End Using

        If updatedCustomer IsNot Nothing Then
            Dim checkItem As Infragistics.Win.ValueListItem
            For Each it As Infragistics.Win.ValueListItem In cboCustomer.Items
                If it.DataValue = updatedCustomerId Then
                    ' The item is removed and the loop exits at once, so enumeration does not
                    ' continue over the changed collection.
                    checkItem = it
                    cboCustomer.Items.Remove(checkItem)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub _UpdateToolbar()
        ' Endorse needs both _canEndorse and the workstation option "print_endorsement" set to
        ' "yes". Void needs _canVoid and a locked form.
        tbbEndorseChecks.Enabled = _canEndorse AndAlso AppOptions.GetOptionByWorkstation("print_endorsement") = "yes"
        tbbVoidPOA.Enabled = _canVoid And IsLocked
    End Sub

    ''' <summary>
    ''' An empty POA number means a new record, which always shows "*". Refund captions add "*" from
    ''' _isDirty; POA captions add it only when the caller passes unlocked = True.
    ''' </summary>
    Private Sub _SetFormCaption(ByVal unlocked As Boolean)
        If _refundMode Then
            If txtPOANum.Text = "" Then
                Text = "New Refund on Account *"
            Else
                Text = "Refund on Account " & txtPOANum.Text
                Text = Text & If(_isDirty, " *", "")
            End If
        Else
            If txtPOANum.Text = "" Then
                Text = "New Pay on Account *"
            Else
                Text = "Pay on Account " & txtPOANum.Text
                If unlocked Then Text = Text & " *"
            End If
        End If
    End Sub

    Private Sub _InitTables()
        ' Builds the charges, payments and POA tables from scratch. Columns added without a type
        ' are plain string columns; only ReceiptDateTime is typed as DateTime.
        _chargesDataTable = New DataTable
        _paymentsDataTable = New DataTable
        _poaDataTable = New DataTable
        With _chargesDataTable
            .Columns.Add("ReceiptID")
            .Columns.Add("ReceiptItemID")
            .Columns.Add("ReceiptNumber")
            .Columns.Add("ReceiptDateTime", Type.GetType("System.DateTime"))
            .Columns.Add("DocumentID")
            .Columns.Add("DocNumber")
            .Columns.Add("Description")
            .Columns.Add("ItemCharges")
            .Columns.Add("ItemBalance")
            .Columns.Add("ItemPayment")
            .Columns.Add("ItemID")
        End With
        With _paymentsDataTable
            .Columns.Add("PaymentID")
            .Columns.Add("PaymentTypeID")
            .Columns.Add("PaymentType")
            .Columns.Add("Amount")
            .Columns.Add("Reference")
        End With
        With _poaDataTable
            .Columns.Add("POAReceiptID")
            .Columns.Add("Balance")
        End With
        ' Binding the payments table to the grid creates the band columns that the lines below
        ' hide and size.
        ugPayments.DataSource = _paymentsDataTable
        With ugPayments.DisplayLayout.Bands(0)
            .Columns("PaymentID").Hidden = True
            .Columns("PaymentTypeID").Hidden = True
            .Columns("PaymentType").Width = 130
            .Columns("Reference").Width = 140
        End With
        ' Existing summaries are cleared first, so calling this again does not stack duplicate
        ' footer totals.
        ugPayments.DisplayLayout.Bands(0).Summaries.Clear()

        Dim sumSet As Infragistics.Win.UltraWinGrid.SummarySettings
        ' Adds a right-aligned footer that sums the Amount column and shows it as currency.
        sumSet = ugPayments.DisplayLayout.Bands(0).Summaries.Add("Amount", Infragistics.Win.UltraWinGrid.SummaryType.Sum, ugPayments.DisplayLayout.Bands(0).Columns("Amount"), Infragistics.Win.UltraWinGrid.SummaryPosition.Right)
        sumSet.DisplayFormat = "Total: {0:C}"
        With ugPayments.DisplayLayout.Override
            .SummaryFooterCaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
            .SummaryFooterAppearance.BorderAlpha = Infragistics.Win.Alpha.Transparent
            .SummaryValueAppearance.BackColor = Color.DarkGray
            .SummaryValueAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        End With
    End Sub

    Private Sub _LoadGroups()
        Me.GroupBindingSource.DataSource = Group.GetGroups(True)
    End Sub

    ''' <summary>
    ''' Refills the customer list with active customers that allow credit or debit, ordered by name.
    ''' The optional group clause is appended before ORDER BY, and the &lt;TRUE /&gt; markers pass
    ''' through SQLCompat before execution.
    ''' </summary>
    Private Sub _LoadCustomers()
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        cboCustomer.Items.Clear()

        Dim strGroupCriteria As String
        Dim strSQL As String
        Dim dr As OleDb.OleDbDataReader

        cn.ConnectionString = DBConStr
        cn.Open()
        strGroupCriteria = _GetGroupSelection()
        strSQL = "SELECT [CustomerID], [Name]" _
            & " FROM Customers WHERE ([Credit] = <TRUE /> OR [Debit] = <TRUE />)" _
            & " AND Active = <TRUE /> " + strGroupCriteria _
            & " ORDER BY Name"

        cm.Connection = cn
        cm.CommandText = SQLCompat(strSQL)
        dr = cm.ExecuteReader
        Do While dr.Read
            ' Appending "" turns a DBNull name into an empty display string.
            cboCustomer.Items.Add(dr("CustomerID"), dr("Name") & "")
        Loop
        dr.Close()
        cm.Dispose()
        cn.Close()
        cn.Dispose()
    End Sub

    ''' <summary>
    ''' No selection and index 0 both mean no group filter. Otherwise it returns an AND clause
    ''' limiting customers to members of the chosen group; for example, group 5 ends with "GroupID =
    ''' 5)". The leading space lets the clause join directly to the preceding SQL.
    ''' </summary>
    Private Function _GetGroupSelection() As String
        If comboGroups.SelectedValue Is Nothing = False And comboGroups.SelectedIndex > 0 Then
            Dim groupID As Integer = CInt(comboGroups.SelectedValue.ToString)
            Return " AND CustomerID in (SELECT Customers.CustomerID FROM Customers INNER JOIN CustomerGroups ON Customers.CustomerID = CustomerGroups.CustomerID INNER JOIN Groups ON CustomerGroups.GroupID = Groups.GroupID WHERE(CustomerGroups.GroupID = " & groupID.ToString() & "))"
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the payment type list from every PaymentTypes row and preselects the default type
    ''' by setting the combo text.
    ''' </summary>
    Private Sub _LoadPaymentTypes()
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim strSQL As String

        cboPaymentType.Items.Clear()
        cboPaymentType.Text = ""

        strSQL = "SELECT * FROM PaymentTypes"
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.CommandText = strSQL
        cm.Connection = cn
        dr = cm.ExecuteReader

        Do While dr.Read
            ' On Account payment types are left out of the combo
            If dr("OnAccount") = False Then cboPaymentType.Items.Add(dr("PaymentTypeID"), dr("Name"))
            ' Every row is read, so if several rows are marked NonChargeDefault, the last one read
            ' sets the text.
            If dr("NonChargeDefault") = True Then If cboPaymentType.Text <> dr("Name") Then cboPaymentType.Text = dr("Name")
        Loop
        dr.Close()
        cm.Dispose()
        cn.Close()
        cn.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the reference label and the required flag from the selected payment type, using a
    ''' parameterised query. It does nothing when the list is empty.
    ''' </summary>
    Private Sub _LookupPaymentType()
        If cboPaymentType.Items.Count = 0 Then Exit Sub

        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader
        Dim strSQL As String

        strSQL = "SELECT * FROM PaymentTypes" & _
                 " WHERE PaymentTypeID = ?"
        cn.ConnectionString = DBConStr
        cn.Open()
        cm.CommandText = strSQL
        cm.Parameters.AddWithValue("@PaymentTypeID", cboPaymentType.SelectedItem.DataValue)
        cm.Connection = cn
        dr = cm.ExecuteReader
        If dr.Read Then
            ' A blank or null Reference falls back to the generic "Reference:" label.
            If dr("Reference") & "" = "" Then
                lblReference.Text = "Reference:"
            Else
                lblReference.Text = dr("Reference") & ":"
            End If
            ' _refRequired changes only when the type row is found; otherwise it keeps its earlier
            ' value.
            _refRequired = CBool(dr("RefRequired"))
        End If
        dr.Close()
        cm.Dispose()
        cn.Close()
        cn.Dispose()
    End Sub

    ''' <summary>
    ''' In edit mode only the customer details refresh and the existing payments stay. Otherwise
    ''' payments are cleared and totals recalculated first, then the running totals are zeroed and
    ''' the data reloaded, and the totals are recalculated against the new customer.
    ''' </summary>
    Private Sub _SelectCustomer()
        If cboCustomer.SelectedItem Is Nothing Then Exit Sub
        If cboCustomer.SelectedIndex >= 0 Then
            _LoadCustomerInformation(CInt(cboCustomer.SelectedItem.DataValue), False)
            If Not _editMode Then
                _paymentsDataTable.Clear()
                ugPayments.Refresh()
                _CalcTotalPayments()
                _DoAutoPayoff()

                _UpdatePaymentControls()

                ' Zeroing the shared totals here keeps the previous customer's figures out of the
                ' recalculation after reload.
                _totalPayments = 0
                _totalPayoffs = 0
                _poaBalance = 0
                _outstandingCharges = 0

                _LoadPaymentTypes()
                _LoadOutstandingCharges(_selectedCustomerId)
                _LoadBeginningBalances()

                _CalcTotalPayments()
                _DoAutoPayoff()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the customer on the shared connection, which is not closed here. A customer that is
    ''' inactive, or has neither Debit nor Credit, is flagged instead of loaded. In every other case
    ''' the address fields and _selectedCustomerId are filled in.
    ''' </summary>
    Private Sub _LoadCustomerInformation(customerId As Integer, checkForNameChange As Boolean)
        Dim cm As New OleDb.OleDbCommand
        Dim fieldsChangedNotEmail As Boolean = False
        Dim strSQL As String
        Dim dr As OleDb.OleDbDataReader

        Dim emailOnSave As Boolean

        strSQL = "SELECT * FROM Customers WHERE CustomerID = " & customerId
        cm.Connection = SharedConnection
        cm.CommandText = strSQL
        dr = cm.ExecuteReader
        Try
        If dr.Read Then
            If (dr("Debit") = False AndAlso dr("Credit") = False) OrElse dr("Active") = False Then
                fieldsChangedNotEmail = True
            Else
                _selectedCustomerId = Integer.Parse(dr("CustomerID") & "")

                txtAddress1.Text = dr("Address1") & ""
                txtAddress2.Text = dr("Address2") & ""
                txtCity.Text = dr("City") & ""
                txtState.Text = dr("State") & ""
                txtZip.Text = dr("Zip") & ""
                txtEmail.Text = If(dr("EMail") Is DBNull.Value, String.Empty, dr("EMail"))
                ' A null or False EmailReceipts value both mean no email on save.
                emailOnSave = If(dr("EmailReceipts") Is DBNull.Value OrElse CBool(dr("EmailReceipts")) = False, False, True)

                _SetEmailAndReceiptButtonStates(emailOnSave)
                ' Email from the toolbar needs an address and a saved receipt, meaning ReceiptId
                ' above 0.
                tbbEmailPOA.Enabled = Not String.IsNullOrWhiteSpace(txtEmail.Text) AndAlso ReceiptId > 0
                ' When called after a customer update, this renames the combo entry if the stored
                ' name differs, ignoring surrounding whitespace.
                If checkForNameChange Then
                    If String.Compare((dr("Name") & "").Trim(), cboCustomer.Text.Trim(), StringComparison.CurrentCulture) <> 0 Then
                        cboCustomer.Text = dr("Name") & ""
                    End If
                End If
            End If
        End If
        Finally
        dr.Close()
        cm.Dispose()
        End Try
        ' Runs after the Finally block has closed the reader on the shared connection. It resets
        ' the form and rebuilds the list so the customer disappears from it.
        If fieldsChangedNotEmail Then
            _StartNewPOA()
            _LoadCustomers()
        End If
    End Sub

    ''' <summary>
    ''' In edit mode the checkbox is left as it is. Otherwise it is disabled and unchecked when
    ''' there is no email address, and enabled and set from the customer's preference when there is
    ''' one.
    ''' </summary>
    Private Sub _SetEmailAndReceiptButtonStates(emailReceiptsOnSaveOption As Boolean)
        Dim emailReceiptSelection As String = AppOptions.GetOptionByWorkstation("poa_email_format")
        If Not _editMode Then
            If String.IsNullOrWhiteSpace(txtEmail.Text) Then
                CheckBoxSendEmail.Checked = False
                CheckBoxSendEmail.Enabled = False
            Else
                CheckBoxSendEmail.Enabled = True
                CheckBoxSendEmail.Checked = emailReceiptsOnSaveOption
            End If
        End If
    End Sub

    Private Sub _LoadBeginningBalances()
        Dim customerBalance As Double = _GetCustomerBalance(_selectedCustomerId)
        Dim poaBalance As Double = _GetPOABalance(_selectedCustomerId)
        ' Outstanding charges are derived as the POA balance minus the register balance. For
        ' example, a POA balance of 100 and a customer balance of 40 give 60. These baselines feed
        ' _CalcRealTimeBalances.
        Dim outstandingCharges As Double = poaBalance - customerBalance

        _poaBalance = poaBalance
        _outstandingCharges = outstandingCharges

        txtBalance.Text = Format(customerBalance, "Currency")
        txtPOABalance.Text = Format(poaBalance, "Currency")
        txtOutstandingCharges.Text = Format(outstandingCharges, "Currency")
    End Sub

    ''' <summary>
    ''' In refund mode payments are negated. With _poaBalance 100, payments 50, _outstandingCharges
    ''' 60 and payoffs 30, the results are: register 100+50-60=90, POA 100+50-30=120, outstanding
    ''' 60-30=30. The same figures in refund mode give a register of -10.
    ''' </summary>
    Private Sub _CalcRealTimeBalances()
        Dim newRegisterBalance As Double
        Dim newPOABalance As Double
        Dim newOutstandingCharges As Double
        Dim totalPayments As Decimal

        If _refundMode Then
            totalPayments = Decimal.Negate(CType(_totalPayments, Decimal))
        Else
            totalPayments = CDec(_totalPayments)
        End If

        newRegisterBalance = _poaBalance + totalPayments - _outstandingCharges
        newPOABalance = _poaBalance + totalPayments - _totalPayoffs
        newOutstandingCharges = _outstandingCharges - _totalPayoffs

        ' Only absolute values are displayed. For the register balance, the sign is shown by the
        ' label instead, so -10 appears as 10.00 under "Amount Owed:".
        txtNewBalance.Text = Format(Math.Abs(newRegisterBalance), "Currency")
        txtNewPOABalance.Text = Format(Math.Abs(newPOABalance), "Currency")
        txtNewOutstandingCharges.Text = Format(Math.Abs(newOutstandingCharges), "Currency")


        ' Show an "Account Balance" or an "Amount Owed"
        If newRegisterBalance > 0 Then
            lblBalance.Text = "Account Balance:"
        Else
            lblBalance.Text = "Amount Owed:"
        End If

    End Sub

    Private Function _GetCustomerBalance(customerId As Integer) As Double
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        Dim strSQL As String
        Dim strBal As String
        Dim balance As Double

        ' Sums the customer's non-void transactions on receipts that are not suspended, excluding
        ' the 'On Account' payment type. 'ROA' amounts count as negative.
        strSQL = "SELECT SUM(CASE WHEN TransactionType = 'ROA' THEN -(Transactions.Amount) ELSE Transactions.Amount END) AS Balance" & _
                 " FROM Transactions INNER JOIN Receipts" & _
                 " ON Transactions.ReceiptID = Receipts.ReceiptID" & _
                 " WHERE Receipts.CustomerID = " & customerId & _
                 " AND Receipts.Type <> 'Suspended'" & _
                 " AND Transactions.Void = <FALSE />" & _
                 " AND Transactions.PaymentType <> 'On Account'"

        cn.ConnectionString = DBConStr
        cn.Open()
        cm.Connection = cn
        cm.CommandText = SQLCompat(strSQL)
        ' With no matching rows the SUM is null, and appending "" turns it into an empty string,
        ' which the next lines treat as a balance of 0.
        strBal = cm.ExecuteScalar & ""
        If strBal = "" Then
            balance = 0
        Else
            balance = CDbl(strBal)
        End If
        cm.Dispose()
        cn.Close()
        cn.Dispose()

        Return balance
    End Function

#End Region
End Class

End Namespace
