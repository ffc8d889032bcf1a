' Handles the refund save, POA validation, print and email checks, and the enabled state of the
' POA form's controls. _AskToSave runs _ValidatePOA before _SavePOA. _SaveRefund writes a receipt
' header, spreads the refund across the customer's open POAs and advances the next-number option,
' all in one transaction. _StartNewPOA resets the form and relies on _SetLockedState, whose
' _lockedPayments flag is later read by _UpdatePaymentControls. _editMode, _refundMode,
' _transactionsReceipted and ReceiptId are shared state that steer validation, locking and
' printing.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports System.Data.OleDb
Imports BrateNo.Classes

Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Public Class POAForm
    Inherits BrateNo.BratenoFormTemplate

#Region "Declarations"

#End Region

#Region "Controls"

#End Region

#Region "Methods"

#Region "Public"

#End Region

#Region "Private"

    ''' <summary>
    ''' Emails the receipt only when Shift is not held and IsRunningLocal(False) returns False.
    ''' Failures are shown to the user and logged, never rethrown, so the caller's save flow carries
    ''' on after a failed email.
    ''' </summary>
    Private Sub _EmailPOAReceipt(ByVal receiptNumber As String)

        Try

            If My.Computer.Keyboard.ShiftKeyDown = False And IsRunningLocal(False) = False Then
                Dim strFormat As String = AppOptions.GetOptionByWorkstation("poa_email_format")

                Dim poaReceiptHelper As ReceiptHelper = New ReceiptHelper(ReceiptId, strFormat, receiptNumber, txtEmail.Text, cboCustomer.Text)
                poaReceiptHelper.EmailReceipt()
            End If
        Catch ex As System.Exception
            ' The start of the exception message picks the wording shown to the user. Every branch
            ' logs the same event text and passes the receipt number as an integer.
            If ex.Message.StartsWith("This property cannot be set to an empty string.") Then
                MessageBox.Show("Unable to send email." & Environment.NewLine & Environment.NewLine & "Error details: Email settings have not been properly entered.", "Email receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogEvents.LogEvent("Error emailing receipt", ex.Message, BrateNo.Common.Enums.EventItemTypes.ErrorEvent, CInt(receiptNumber)) 'Error emailing receipt
            ElseIf ex.Message.StartsWith("Email receipt format has not been selected.") Then
                MessageBox.Show("Unable to send email." & Environment.NewLine & Environment.NewLine & ex.Message, "Email receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogEvents.LogEvent("Error emailing receipt", ex.Message, BrateNo.Common.Enums.EventItemTypes.ErrorEvent, CInt(receiptNumber)) 'Error emailing receipt
            Else
                MessageBox.Show("Unable to send email." & Environment.NewLine & Environment.NewLine & "Error Details: " & ex.Message, "Email receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogEvents.LogEvent("Error emailing receipt", ex.Message, BrateNo.Common.Enums.EventItemTypes.ErrorEvent, CInt(receiptNumber)) 'Error emailing receipt
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Spreads maxPayment greedily over the accounts of one receipt item that still owe money, in
    ''' the order the reader returns them. Example: maxPayment 100 with balances -60 and -70 gives
    ''' 60 to the first account and 40 to the second. Any later accounts get 0 and are left out. The
    ''' caller supplies an open connection and its transaction so the read joins that unit of work.
    ''' Both result columns are added without a type, so they hold text that callers must convert.
    ''' </summary>
    Private Function _GetAccountCharges(ByVal receiptItemId As Integer, ByVal maxPayment As Decimal, ByVal con As OleDbConnection, ByVal trans As OleDbTransaction) As DataTable
        'calculates the payment for each account and returns that value in a datatable
        Dim paymentAmt As Decimal
        Dim cmd As New OleDbCommand
        Dim acctBal As Decimal
        Dim remainingPayment As Decimal
        Dim dr As OleDbDataReader
        Dim resultTable = New DataTable
        Dim strSQL As String
        Dim row As DataRow

        remainingPayment = maxPayment
        resultTable.Columns.Add("AccountID")
        resultTable.Columns.Add("Amount")
        cmd.Connection = con
        cmd.Transaction = trans

        ' Voided rows are excluded, and HAVING keeps only accounts whose net sum is negative,
        ' meaning an amount is still owed.
        strSQL = "SELECT AccountID, SUM(Amount) AS Balance " & "FROM Transactions " & "WHERE ReceiptItemID = " & receiptItemId & " AND Void <> 1 " & "GROUP BY AccountID " & "HAVING SUM(Amount) < 0"
        cmd.CommandText = strSQL
        dr = cmd.ExecuteReader
        Do While dr.Read

            ' The negative balance is turned into a positive amount owed so it can be compared
            ' with the payment left.
            acctBal = Math.Abs(CDec(dr("Balance")))

            ' The two branches together take the smaller of the amount owed and the payment
            ' remaining.
            If acctBal <= remainingPayment Then
                paymentAmt = acctBal
            ElseIf acctBal > remainingPayment Then
                paymentAmt = remainingPayment
            End If
            remainingPayment = remainingPayment - paymentAmt

            ' Once the payment is used up, paymentAmt is 0 and no row is added.
            If paymentAmt > 0 Then
                row = resultTable.NewRow
                row("AccountID") = dr("AccountID")
                row("Amount") = paymentAmt

                resultTable.Rows.Add(row)
            End If
        Loop

        dr.Close()
        cmd.Dispose()
        Return resultTable

    End Function

    ''' <summary>
    ''' Saves a refund as an 'ROA' receipt. The amount, payment type and reference all come from the
    ''' first payment row. One transaction row is written per open POA that the refund draws from,
    ''' and the next receipt or POA number is advanced in the same transaction.
    ''' </summary>
    Private Sub _SaveRefund()

        Dim newReceiptId As Integer
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim strSql As String
        Dim receiptNumber As Integer
        Dim customerId As Integer
        Dim poaDate As String
        Dim amountToBeReceipted As Decimal
        Dim refundAmount As Decimal
        Dim openPOAs As DataTable
        Dim remainingBalance As Decimal
        Dim poaDataRow As DataRow
        Dim balanceDataRow As DataRow
        Dim transaction As OleDbTransaction = Nothing

        ' Joins the picker date with the typed time. If the result is not a valid date, the
        ' current time is used instead, in the long or short format the option selects.
        poaDate = PoaDatePicker.Date.Value.ToShortDateString & " " & txtPOATime.Text
        If Not IsDate(poaDate) Then
            If AppOptions.GetOption("use_long_time_format") = "yes" Then
                poaDate = Now().ToShortDateString & " " & Now().ToLongTimeString
            Else
                poaDate = Now().ToShortDateString & " " & Now().ToShortTimeString
            End If
        End If

        customerId = _selectedCustomerId

        'go grab the POAs that need the refunds and save the refund details
        openPOAs = GetOpenPOAs(customerId, Now())

        ' The connection is opened before the Try, so a failure to open is not rolled back and the
        ' connection is not disposed by the Finally block.
        con.ConnectionString = DBConStr
        con.Open()
        Try

        transaction = con.BeginTransaction

        'check for Option to use poa number sequence
        If AppOptions.GetOption("use_poa_sequence") = "yes" Then
            ' The option chooses which counter supplies the number. Val turns blank or non-numeric
            ' option text into 0, which the next line changes to 1.
            receiptNumber = CInt(Val(AppOptions.GetOption("next_poa_number")))
        Else
            receiptNumber = CInt(Val(AppOptions.GetOption("next_receipt_number")))
        End If
        If receiptNumber = 0 Then receiptNumber = 1

        ' Header row of type 'ROA'. The date sits between <DT> markers and the statement goes
        ' through SQLCompat before it runs. Text fields are passed through SQLSafe.
        strSql = "INSERT INTO Receipts ([CashDrawerID], [UserID], [ReceiptNumber], [ReceiptDateTime], [CustomerID], [CustomerName], [CustomerAdd1], [CustomerAdd2], [CustomerCity], " &
            "[CustomerState], [CustomerZip], [Memo], [Type]) VALUES (" & CashDrawerId & ", " & CurrentUser.UserID & ", " & receiptNumber & ", <DT>" & poaDate &
            "</DT>, " & customerId & ", '" & SQLSafe(cboCustomer.Text, False) & "', '" & SQLSafe(txtAddress1.Text, False) & "', '" & SQLSafe(txtAddress2.Text, False) &
            "', '" & SQLSafe(txtCity.Text, False) & "', '" & SQLSafe(txtState.Text, False) & "', '" & SQLSafe(txtZip.Text, False) & "', '" & SQLSafe(txtNotes.Text, False) & "', 'ROA')"

        cmd.Connection = con
        cmd.CommandText = SQLCompat(strSql)
        cmd.Transaction = transaction
        cmd.ExecuteNonQuery()

        ' Runs on the same connection and transaction; the identity generated by the insert above
        ' on this connection is taken as the new receipt's id.
        strSql = "SELECT @@IDENTITY"
        cmd.CommandText = strSql
        newReceiptId = CInt(cmd.ExecuteScalar())

        'record refund amount
        poaDataRow = _paymentsDataTable.Rows(0)
        ' Only the first row of _paymentsDataTable is used. Its Amount is the total to refund, and
        ' its PaymentType and Reference are copied onto every row inserted below.
        refundAmount = CDec(poaDataRow("Amount"))
        ' Each refund row below takes this time for its CreatedDateStamp (its one ? mark).
        cmd.Parameters.AddWithValue("@CreatedDateStamp", Now)

        ' Draws the refund from each open POA balance in turn. Example: a refund of 150 against
        ' balances 100 and 80 writes 100 to the first POA, which leaves 50. The second balance
        ' covers 50, so it writes 50 and the loop stops. If the balances add up to less than the
        ' refund, only their total is written.
        For Each balanceDataRow In openPOAs.Rows

            remainingBalance = CDec(balanceDataRow("Balance"))

            ' Using >= means a balance exactly equal to what is left is handled here, so the loop
            ' ends without a zero-amount row.
            If remainingBalance >= refundAmount Then
                amountToBeReceipted = refundAmount

                strSql = "INSERT INTO Transactions ([ReceiptID], [Amount], [TransactionType], [PaymentType], [PaymentReference], [POAReceiptID], CreatedDateStamp) " & "VALUES (" & newReceiptId & ", " & _
                    "" & amountToBeReceipted & ", " & "'ROA', " & "'" & SQLSafe(poaDataRow("PaymentType").ToString, False) & "', " & "'" & SQLSafe(poaDataRow("Reference").ToString, False) & "', " & "" & balanceDataRow("ReceiptID") & ", " & "?)"
                cmd.CommandText = strSql
                cmd.ExecuteNonQuery()
                Exit For

            End If

            ' This balance cannot cover what is left, so all of it is written and the remainder
            ' moves on to the next POA.
            amountToBeReceipted = remainingBalance

            strSql = "INSERT INTO Transactions ([ReceiptID], [Amount], [TransactionType], [PaymentType], [PaymentReference], [POAReceiptID], CreatedDateStamp) " & "VALUES (" & newReceiptId & ", " & _
                "" & amountToBeReceipted & ", " & "'ROA', " & "'" & SQLSafe(poaDataRow("PaymentType").ToString, False) & "', " & "'" & SQLSafe(poaDataRow("Reference").ToString, False) & "', " & "" & balanceDataRow("ReceiptID") & ", " & "?)"
            cmd.CommandText = strSql
            cmd.ExecuteNonQuery()


            refundAmount = refundAmount - amountToBeReceipted
        Next balanceDataRow

        ' it is important to increment next poa number to avoid duplicate entry in the database

        If AppOptions.GetOption("use_poa_sequence") = "yes" Then
            ' The stored number is receiptNumber + 1. When the option was blank or 0 it was raised
            ' to 1 above, so 2 is stored. The update joins the refund's transaction, so both are
            ' committed or rolled back together.
            AppOptions.SetOption("next_poa_number", (receiptNumber + 1).ToString, con, transaction)
        Else
            AppOptions.SetOption("next_receipt_number", (receiptNumber + 1).ToString, con, transaction)
        End If

        ' The next number is kept in the same transaction as the refund.
        transaction.Commit()
        Catch
            ' The rollback is followed by a rethrow, so the screen refresh and state reset after
            ' End Try only run after a successful commit.
            If transaction IsNot Nothing Then transaction.Rollback()
            Throw
        Finally
            cmd.Dispose()
            con.Close()
            con.Dispose()
        End Try

        ' Assumes MainForm is a frmMain. Other open views are told their receipt lists are out of
        ' date.
        Dim frm As frmMain = CType(MainForm, frmMain)
        frm.fStart.InvalidateReceipts()

        ' Marks the form clean, calls _CheckIn(True), and restarts the opened timestamp for the
        ' next edit.
        _isDirty = False
        _CheckIn(True)
        _poaOpened = Now()
    End Sub

    ''' <summary>
    ''' Collects every problem into one warning list instead of stopping at the first. Any warning
    ''' marks the check as failed, but an OK from the warning dialog overrides all of them, and the
    ''' method then returns True.
    ''' </summary>
    Private Function _ValidatePOA() As Boolean
        Dim failed As Boolean
        Dim frmWarnList As New frmWarnList
        Dim poaDate As String
        Dim refund As String

        If IsDate(PoaDatePicker.Text) Then
            ' A VB date literal holding only a time has the date 1 Jan 0001, so an empty date is
            ' rejected here.
            If PoaDatePicker.Date = #12:00:00 AM# Then
                failed = True
            End If
        Else
            failed = True
        End If

        If failed = True Then
            frmWarnList.AddWarning("Please enter a valid date.", True, -1)
            failed = True
        Else

            ' A future date always sets failed. AllowFutureDates only changes the wording and the
            ' second AddWarning argument, and the user still has to confirm through the dialog.
            If PoaDatePicker.Date > GetServerDateAndTime() Then
                If _refundMode = True Then
                    If AppOptions.GetOption("AllowFutureDates") = "yes" Then
                        failed = True
                        frmWarnList.AddWarning("ROA date is later than today's date.", False, -1)
                    Else
                        failed = True
                        frmWarnList.AddWarning("Future dates are invalid. Please enter a valid ROA date.", True, -1)
                    End If
                Else
                    If AppOptions.GetOption("AllowFutureDates") = "yes" Then
                        failed = True
                        frmWarnList.AddWarning("POA date is later than today's date.", False, -1)
                    Else
                        failed = True
                        frmWarnList.AddWarning("Future dates are invalid. Please enter a valid POA date.", True, -1)
                    End If
                End If
            ElseIf Not PoaDatePicker.Date Is Nothing AndAlso PoaDatePicker.Date.Value.Year < 1753 Then
                ' Picks ROA or POA for the message, depending on _refundMode.
                If _refundMode = False Then
                    refund = "POA"
                Else
                    refund = "ROA"
                End If
                frmWarnList.AddWarning("The " & refund & " date cannot be prior to the year 1753.", True, -1)
                failed = True
            End If
        End If

        ' The typed time is checked against today's date, not the picker date, so it is tested as
        ' a time of day on its own.
        poaDate = Now.Date.ToShortDateString & " " & txtPOATime.Text
        If txtPOATime.Text = "" Or Not IsDate(poaDate) Then
            frmWarnList.AddWarning("Please enter a valid time.", True, -1)
            failed = True
        End If

        ' Fails only when there is neither a combo selection nor a stored customer id, so a
        ' customer chosen another way still passes.
        If cboCustomer.SelectedIndex < 0 And _selectedCustomerId <= 0 Then
            frmWarnList.AddWarning("Please select a customer.", True, -1)
            failed = True
        End If

        If _refundMode Then
            If ugPayments.Rows.Count = 0 Then
                frmWarnList.AddWarning("Please add a refund before saving.", True, -1)
                failed = True
            End If
        Else
            ' An ordinary POA passes with either a payment row or at least one checked charge. A
            ' refund needs a payment row.
            If ugPayments.Rows.Count + lvwCharges.CheckedItems.Count = 0 Then
                frmWarnList.AddWarning("Please add a payment, or apply payment to outstanding charges.", True, -1)
                failed = True
            End If
        End If

        If _refundMode And txtNotes.Text = "" Then
            frmWarnList.AddWarning("Notes are required for refunds.", True, -1)
            failed = True
        End If

        ' The number check applies only to new POAs. Saved ones already own their number.
        If _editMode = False AndAlso _ReceiptNumberTaken() Then
            frmWarnList.AddWarning("The next available POA number is aready in use on a receipt or POA.", True, -1)
            failed = True
        End If

        If failed = True Then
            If frmWarnList.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                'override if bypass option is checked and click ok
                failed = False
            End If
        End If
        Return (Not failed)

    End Function

    ''' <summary>
    ''' Returns True when some receipt already uses the value in next_poa_number. It reads that
    ''' option even when receipts are numbered from next_receipt_number. With no matching row,
    ''' ExecuteScalar gives no value, Val yields 0, and the result is False.
    ''' </summary>
    Private Function _ReceiptNumberTaken() As Boolean
        Dim strSQL As String
        Dim receiptNumber As Integer
        Dim returnValue As Boolean
        Dim cmd As New OleDbCommand
        Dim con As New OleDbConnection
        Dim strPOANum As String

        returnValue = False

        con.ConnectionString = DBConStr
        con.Open()

        strPOANum = AppOptions.GetOption("next_poa_number") & ""

        strSQL = "SELECT ReceiptID FROM Receipts " & "WHERE ReceiptNumber = '" & SQLSafe(strPOANum, False) & "' "
        cmd.Connection = con
        cmd.CommandText = strSQL
        receiptNumber = CInt(Val(cmd.ExecuteScalar))

        If receiptNumber > 0 Then
            returnValue = True
        End If

        cmd.Dispose()
        con.Close()
        con.Dispose()

        Return returnValue
    End Function

    ''' <summary>
    ''' Copies each charge's payment from column 6 of its list entry into ItemPayment, matching on
    ''' ItemID against the item's Tag. Charges with no matching list entry keep their previous
    ''' ItemPayment.
    ''' </summary>
    Private Sub _SyncChargeTableWithList()

        Dim itemId As Integer
        Dim lstItem As ListViewItem
        Dim chargeRow As DataRow

        For Each chargeRow In _chargesDataTable.Rows
            itemId = CInt(chargeRow("ItemID"))

            For Each lstItem In lvwCharges.Items
                If lstItem.Tag = itemId Then
                    chargeRow("ItemPayment") = CDbl(lstItem.SubItems(6).Text)
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Unchecks every charge first, so each one moves from unchecked to checked, including charges
    ''' that were already checked.
    ''' </summary>
    Private Sub _DoAutoPayoff()

        Dim i As Integer

        _ClearPayments()

        For i = 1 To lvwCharges.Items.Count
            lvwCharges.Items(i - 1).Checked = True
        Next

    End Sub

    ''' <summary>
    ''' The counter runs from 1 to Count, so i - 1 is the zero-based index. An empty list does
    ''' nothing.
    ''' </summary>
    Private Sub _ClearPayments()

        Dim i As Integer

        For i = 1 To lvwCharges.Items.Count
            lvwCharges.Items(i - 1).Checked = False
        Next

    End Sub

    ''' <summary>
    ''' With a row selected, Delete is switched on only when the payments are neither receipted nor
    ''' locked. Otherwise it keeps its current state rather than being disabled.
    ''' </summary>
    Private Sub _UpdatePaymentControls()

        If ugPayments.ActiveRow Is Nothing Then
            btnDelete.Enabled = False
        Else
            If _transactionsReceipted = False And _lockedPayments = False Then
                btnDelete.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prints only when _ValidatePrintPOA returns blank. Otherwise its combined message is shown.
    ''' </summary>
    Private Sub _PrintPOA()
        Dim chkPrintErrMsg As String = _ValidatePrintPOA()
        If String.IsNullOrWhiteSpace(chkPrintErrMsg) Then
            PrintPOA(ReceiptId)
        Else
            MessageBox.Show(Me, chkPrintErrMsg, "Unable To Print POA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Checks the workstation's POA type and receipt printer and that a receipt exists. A blank
    ''' setting and "||" are treated the same. Messages are separated by new lines after a shared
    ''' heading, so all missing items are reported together.
    ''' </summary>
    Private Function _ValidatePrintPOA() As String
        Dim failed As Boolean
        Dim stb As New Text.StringBuilder
        Dim poaFormat As String = AppOptions.GetOptionByWorkstation("poa_type")
        Dim receiptPrinter As String = AppOptions.GetOptionByWorkstation("receipt_printer")

        failed = False

        stb.Append("Unable to print.")
        stb.Append(Environment.NewLine)
        stb.Append(Environment.NewLine)

        If String.IsNullOrWhiteSpace(poaFormat) OrElse String.Compare(poaFormat, "||") = 0 Then
            stb.Append("POA type has not been selected. Please select a format in workstation settings.")
            failed = True
        End If

        If String.IsNullOrWhiteSpace(receiptPrinter) OrElse String.Compare(receiptPrinter, "||") = 0 Then
            If failed Then stb.Append(Environment.NewLine)
            stb.Append("Receipt printer has not been selected. Please select a format in workstation settings.")
            failed = True
        End If

        If ReceiptId = 0 Then
            If failed Then stb.Append(vbNewLine)
            stb.Append("Receipt has not been created yet.")
            failed = True
        End If

        ' Returning an empty string on success is what _PrintPOA tests for.
        Return If(failed, stb.ToString, "")
    End Function

    ''' <summary>
    ''' Returns True when the caller may go ahead. On Yes that is the result of a successful
    ''' validation and save; on No changes are discarded and it returns True. A failed validation, a
    ''' failed save or Cancel returns False.
    ''' </summary>
    Private Function _AskToSave() As Boolean
        Dim saved As Boolean = False

        Select Case MessageBox.Show("Would you like to save the changes to this POA?", "Save changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            Case DialogResult.Yes
                If _ValidatePOA() Then
                    saved = _SavePOA()
                End If

            Case DialogResult.No
                saved = True

            Case DialogResult.Cancel
                saved = False

        End Select

        _AskToSave = saved

    End Function

    ''' <summary>
    ''' Resets the form for a new POA. ReceiptId 0 blocks printing until a save. _editMode is
    ''' cleared before _SetLockedState, so its non-edit branch runs. Totals are zeroed before
    ''' _CalcRealTimeBalances so the balances it shows start from zero. The server time is read
    ''' separately for the date and for the time.
    ''' </summary>
    Private Sub _StartNewPOA()
        ReceiptId = 0
        _InitTables()
        _editMode = False
        txtPOANum.Text = ""
        PoaDatePicker.Date = GetServerDateAndTime.Date
        If AppOptions.GetOption("use_long_time_format") = "yes" Then
            txtPOATime.Text = GetServerDateAndTime.ToLongTimeString
        Else
            txtPOATime.Text = GetServerDateAndTime.ToShortTimeString
        End If
        cboCustomer.SelectedIndex = -1
        cboCustomer.Text = ""
        txtAddress1.Text = String.Empty
        txtAddress2.Text = String.Empty
        txtCity.Text = String.Empty
        txtState.Text = String.Empty
        txtZip.Text = String.Empty
        txtNotes.Text = String.Empty
        txtEmail.Text = String.Empty
        _LoadPaymentTypes()
        _totalPayments = 0
        _totalPayoffs = 0
        _poaBalance = 0
        _outstandingCharges = 0
        _selectedCustomerId = 0
        _CalcRealTimeBalances()
        lvwCharges.Items.Clear()
        _SetLockedState(False)
        _isDirty = False
        _poaOpened = Now()

        ' This runs after _SetLockedState(False) has enabled the cash drawer list, so user rights
        ' have the last word.
        If CurrentUser.HasRights("rec_mod_cd") Then
            cboCashDrawers.Enabled = True
        Else
            cboCashDrawers.Enabled = False
        End If

        cboCustomer.Focus()
        _SetFormCaption(True)
    End Sub

    ''' <summary>
    ''' Enables or disables the editing controls together. Void is available only on a locked POA
    ''' when _canVoid allows it.
    ''' </summary>
    Private Sub _SetLockedState(ByVal locked As Boolean)
        Dim canUnlock As Boolean
        canUnlock = Not locked

        Me.IsLocked = locked

        tbbVoidPOA.Enabled = locked And _canVoid

        PoaDatePicker.Enabled = canUnlock
        txtPOATime.Enabled = canUnlock
        cboCashDrawers.Enabled = canUnlock

        cboCustomer.Enabled = canUnlock
        btnSelect.Enabled = canUnlock

        cboPaymentType.Enabled = canUnlock
        txtAmount.Enabled = canUnlock
        txtReference.Enabled = canUnlock
        btnAdd.Enabled = canUnlock

        txtNotes.ReadOnly = Not canUnlock
        btnSave.Enabled = canUnlock
        btnSaveNew.Enabled = canUnlock
        tbbSave.Enabled = canUnlock

        ' Payments count as locked only when the form is locked and the transactions have not been
        ' receipted. _UpdatePaymentControls reads this flag.
        _lockedPayments = Not canUnlock And Not _transactionsReceipted

        ' In edit mode, charge checkboxes and the payoff links stay off, Unlock and Cancel switch
        ' with the lock, and the print and email options are cleared.
        If _editMode Then
            lvwCharges.CheckBoxes = False
            linkAutoPay.Enabled = False
            linkClearSelection.Enabled = False

            tbbUnlock.Enabled = Not canUnlock
            tbbCancel.Enabled = canUnlock

            CheckBoxPrintReceipt.Enabled = False
            CheckBoxSendEmail.Enabled = False
            CheckBoxPrintReceipt.Checked = False
            CheckBoxSendEmail.Checked = False
        Else
            linkAutoPay.Enabled = canUnlock
            linkClearSelection.Enabled = canUnlock
        End If

        ' Clears the payment selection so Delete starts out disabled, whatever the lock state.
        ugPayments.ActiveRow = Nothing
        btnDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Re-enables only the header, notes and save controls. Customer and payment entry controls are
    ''' left as _SetLockedState set them, and charge selection stays off.
    ''' </summary>
    Private Sub _UnlockReceiptOnlyFields()
        PoaDatePicker.Enabled = True
        txtPOATime.Enabled = True
        cboCashDrawers.Enabled = True
        txtNotes.ReadOnly = False
        lvwCharges.CheckBoxes = False
        linkAutoPay.Enabled = False
        linkClearSelection.Enabled = False
        tbbSave.Enabled = True
        btnSave.Enabled = True
        btnSaveNew.Enabled = True
        tbbUnlock.Enabled = False
        tbbCancel.Enabled = True
        tbbVoidPOA.Enabled = False
        CheckBoxPrintReceipt.Enabled = False
        CheckBoxSendEmail.Enabled = False
        CheckBoxPrintReceipt.Checked = False
        CheckBoxSendEmail.Checked = False
    End Sub

#End Region


#End Region

End Class
End Namespace
