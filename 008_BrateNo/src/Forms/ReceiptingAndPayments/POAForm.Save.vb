' Saves a payment-on-account receipt from the form, either updating an existing one (edit mode) or
' inserting a new one numbered from the POA or receipt sequence option. For a new receipt, the
' insert, payment rows, open-balance lookup, charge allocation and sequence increment share one
' OleDb connection and transaction, committed once near the end. In edit mode, a Modified event is
' logged on that transaction, field-level detail entries are added, and payment rows are replaced.
' Saving payments fills _poaDataTable with the customer's open POA balances plus this one, and
' each positive charge of a new receipt is split across those balances in table order. After
' committing, the method optionally prints, endorses checks and emails, then resets the form's
' dirty, lock and caption state.
Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Public Class POAForm
    Inherits BratenoFormTemplate

#Region "Declarations"

#End Region

#Region "Methods"
    ''' <summary>
    ''' Returns True on every path that reaches its end, so a failing database call raises an
    ''' exception rather than returning False. It relies on _editMode, _transactionsReceipted and
    ''' the form's data tables being set before it is called.
    ''' </summary>
    Private Function _SavePOA() As Boolean
        Dim rs As New Services.ReceiptService(SqlConnectionString)
        Dim accountId As Integer
        Dim newRow As DataRow
        ' Remaining balance of the POA row currently being drawn from. It is kept at method scope
        ' with i so that allocation continues from the same row across charges and accounts.
        Dim on_acct As Double
        Dim ID As Integer
        ' 1-based position in _poaDataTable of the POA row being drawn from; 0 means no row has
        ' been chosen yet.
        Dim i As Integer = 0
        Dim chargeAmount As Double
        Dim dr As DataRow
        Dim row As DataRow
        Dim objCmd As New OleDb.OleDbCommand
        Dim objData As OleDb.OleDbDataReader
        Dim cn As New OleDb.OleDbConnection
        Dim itemId As Integer
        Dim r As DataRow
        Dim receiptNumber As Integer
        Dim rID As Integer
        Dim SelectCommand As String

        Dim Transaction As OleDb.OleDbTransaction
        Dim receipt As BrateNo.Common.Entities.ReceiptEntity
        Dim poaDate As Date = PoaDatePicker.Date
        ' Combines the picked date with the typed time text. The result is used for Date.Parse in
        ' edit mode and inside the INSERT for a new receipt.
        Dim strPoaDateTime As String = poaDate.ToShortDateString & " " & txtPOATime.Text
        Dim logEntryId As Integer
        ' Build POA Date and Time
        If Not IsDate(strPoaDateTime) Then
            ' An unparseable time discards the picked date as well: both are replaced by the
            ' current moment, using ToLongTimeString only when use_long_time_format is yes.
            If AppOptions.GetOption("use_long_time_format") = "yes" Then
                strPoaDateTime = Now.ToShortDateString & " " & Now.ToLongTimeString
            Else
                strPoaDateTime = Now.ToShortDateString & " " & Now.ToShortTimeString
            End If
        End If

        If _editMode Then
            rID = ReceiptId

            ' The stored receipt is loaded, overwritten with the form's values and saved through
            ' ReceiptService before the OleDb connection below is opened.
            receipt = rs.GetReceiptById(ReceiptId)
            receipt.ReceiptDateTime = Date.Parse(strPoaDateTime)
            receipt.CustomerId = _selectedCustomerId
            receipt.CashDrawerId = CashDrawerId
            receipt.CustomerName = cboCustomer.Text
            receipt.CustomerAddressLine1 = txtAddress1.Text
            receipt.CustomerAddressLine2 = txtAddress2.Text
            receipt.CustomerCity = txtCity.Text
            receipt.CustomerState = txtState.Text
            receipt.CustomerZip = txtZip.Text
            receipt.CustomerEmail = txtEmail.Text
            receipt.Memo = txtNotes.Text
            receipt.LastModDateTime = Now
            receipt.Changed = True

            rs.UpdateReceipt(receipt)

            cn.ConnectionString = DBConStr
            cn.Open()
            Transaction = cn.BeginTransaction
            objCmd.Connection = cn
            objCmd.Transaction = Transaction

            ' The Modified entry's ID links the detail rows below. Each detail row uses a FieldID
            ' for what changed: 1 customer name, 2 date/time, 4 an added payment line, 5 a removed
            ' one. The old value is left empty for additions and the new value for removals.
            logEntryId = LogEvents.LogEvent("Modified", "POA " & receipt.ReceiptNumber & " was modified.", BrateNo.Common.Enums.EventItemTypes.Other, ReceiptId, cn, Transaction)
            If receipt.CustomerName <> _originalPoa.CustomerName Then
                Dim ed As New BrateNo.Common.Entities.EventLogReceiptDetailsEntity
                ed.EntryID = logEntryId
                ed.FieldID = 1
                ed.ReceiptItemID = 0
                ed.OldValue = _originalPoa.CustomerName
                ed.NewValue = receipt.CustomerName
                rs.AddEventLogReceiptDetail(ed)
            End If
            If receipt.ReceiptDateTime <> _originalPoa.ReceiptDateTime Then
                Dim ed As New BrateNo.Common.Entities.EventLogReceiptDetailsEntity
                ed.EntryID = logEntryId
                ed.FieldID = 2
                ed.ReceiptItemID = 0
                ed.OldValue = _originalPoa.ReceiptDateTime
                ed.NewValue = receipt.ReceiptDateTime
                rs.AddEventLogReceiptDetail(ed)
            End If
            ' The added and removed payment lists are logged only when the matching flag on
            ' _originalPoa is set. Both lists are cleared after the save completes.
            If _originalPoa.PaymentAdded Then
                For Each paymentLogLine As String In _addedPayments
                    Dim ed As New BrateNo.Common.Entities.EventLogReceiptDetailsEntity
                    ed.EntryID = logEntryId
                    ed.FieldID = 4
                    ed.ReceiptItemID = 0
                    ed.OldValue = ""
                    ed.NewValue = paymentLogLine
                    rs.AddEventLogReceiptDetail(ed)
                Next
            End If
            If _originalPoa.PaymentDeleted Then
                For Each paymentLogLine As String In _removedPayments
                    Dim ed As New BrateNo.Common.Entities.EventLogReceiptDetailsEntity
                    ed.EntryID = logEntryId
                    ed.FieldID = 5
                    ed.ReceiptItemID = 0
                    ed.OldValue = paymentLogLine
                    ed.NewValue = ""
                    rs.AddEventLogReceiptDetail(ed)
                Next
            End If
        Else
            ' Create Receipt Entry
            ID = _selectedCustomerId

            'Write the new record to the database
            cn.ConnectionString = DBConStr
            ' This connection and transaction stay open through the payment, allocation and
            ' numbering steps until the single commit.
            cn.Open()
            Transaction = cn.BeginTransaction
            ' Get latest receipt number. Do this as late as possible
            ' to allow multiple terminals to create receipts simultaneously.
            If AppOptions.GetOption("use_poa_sequence") = "yes" Then
                ' Read once the transaction has begun, as the receipt window does. It is written back
                ' as receiptNumber + 1 only for a new receipt, after the charges are saved and before
                ' the commit.
                receiptNumber = Val(AppOptions.GetOption("next_poa_number"))
            Else
                receiptNumber = Val(AppOptions.GetOption("next_receipt_number"))
            End If
            ' Val returns 0 for an empty or non-numeric option, so a sequence that was never set
            ' starts at 1.
            If receiptNumber = 0 Then receiptNumber = 1
            ' Text fields pass through SQLSafe and are embedded as quoted literals. The date/time
            ' string is wrapped in <DT> markers, and the command text goes through SQLCompat
            ' before it runs.
            SelectCommand = "INSERT INTO Receipts " & _
                "([CashDrawerID], [UserID], [ReceiptNumber], [ReceiptDateTime], " & _
                "[CustomerID], [CustomerName], [CustomerAdd1], [CustomerAdd2], " & _
                "[CustomerCity], [CustomerState], [CustomerZip], CustomerEmail, [Memo], [Type],LastModDateTime) VALUES (" & _
                CashDrawerId & ", " & _
                CurrentUser.UserID & ", " & _
                receiptNumber & ", <DT>" & strPoaDateTime & "</DT>, " & _
                ID & ", '" & SQLSafe(cboCustomer.Text, False) & "', '" & _
                SQLSafe(txtAddress1.Text, False) & "', '" & _
                SQLSafe(txtAddress2.Text, False) & "', '" & _
                SQLSafe(txtCity.Text, False) & "', '" & _
                SQLSafe(txtState.Text, False) & "', '" & _
                SQLSafe(txtZip.Text, False) & "', '" & _
                SQLSafe(txtEmail.Text, False) & "', '" & _
                SQLSafe(txtNotes.Text, False) & "', '" & _
                "POA" & "', '" & _
                Now & "')"
            objCmd.Connection = cn
            objCmd.CommandText = SQLCompat(SelectCommand)
            objCmd.Transaction = Transaction
            objCmd.ExecuteNonQuery()

            'Retrieve the receiptId from the Receipt record
            If Not _editMode Then
                ' Runs inside the insert's transaction and takes the identity generated on this
                ' connection as the new receipt's ID.
                SelectCommand = "SELECT @@IDENTITY"
                objCmd.CommandText = SelectCommand
                rID = objCmd.ExecuteScalar
                ' ReceiptId is updated as well, so the transaction inserts and the new
                ' _poaDataTable row below refer to the new receipt.
                ReceiptId = rID
            Else
                rID = ReceiptId
            End If
            ' Logged with receiptNumber as read from the option, before it is incremented at the
            ' end.
            LogEvents.LogEvent("Created", "POA " & receiptNumber & " was created.", BrateNo.Common.Enums.EventItemTypes.Other, ReceiptId, cn, Transaction)

        End If

        ' Save transactions if not already done
        If Not _transactionsReceipted Then
            ' Every POA payment row with this ReceiptID is deleted, so the inserts below do not
            ' duplicate earlier rows.
            If _editMode Then 'Remove payments before re-saving
                SelectCommand = "DELETE FROM Transactions WHERE ReceiptID = " & ReceiptId & " AND TransactionType = 'POA'"
                objCmd.CommandText = SelectCommand
                objCmd.ExecuteNonQuery()
            End If

            ' Save Transactions (Payments)
            For Each dr In _paymentsDataTable.Rows
                ' Each payment row gets this receipt as both ReceiptID and POAReceiptID, which
                ' marks it as POA credit that charges can later draw on. OleDb binds ?
                ' placeholders by position, so the parameters must be added in placeholder order:
                ' PaymentType, PaymentReference, CreatedDateStamp.
                SelectCommand = "INSERT INTO Transactions " & _
                        "([ReceiptID], [Amount], [TransactionType], [PaymentType], " & _
                        "[PaymentReference], [POAReceiptID], CreatedDateStamp) " & _
                        "VALUES (" & ReceiptId & ", " & _
                        "" & dr("Amount") & ", " & _
                        "'POA', " & _
                        "?, " & _
                        "?, " & _
                        "" & rID & ", " & _
                        "?)"

                objCmd.CommandText = SelectCommand
                objCmd.Parameters.Clear()
                ' Appending an empty string turns a DBNull cell into an empty string.
                objCmd.Parameters.AddWithValue("@PaymentType", dr("PaymentType") & "")
                objCmd.Parameters.AddWithValue("@PaymentReference", dr("Reference") & "")
                objCmd.Parameters.AddWithValue("@CreatedDateStamp", Now)
                objCmd.ExecuteNonQuery()
                objCmd.Parameters.Clear()
            Next

            'Retrieve POA list for the customer
            SelectCommand = "SELECT Sum(CASE WHEN Transactions.TransactionType = 'POA' " & _
                "THEN Transactions.Amount ELSE -(Transactions.Amount) END) AS Balance, " & _
                "Transactions.POAReceiptID " & _
                "FROM Transactions INNER JOIN Receipts " & _
                "ON Transactions.ReceiptID = Receipts.ReceiptID " & _
                "WHERE Receipts.CustomerID = " & ID & " " & _
                "AND Receipts.Void = <FALSE /> " & _
                "AND Transactions.POAReceiptID <> 0 " & _
                "AND Transactions.POAReceiptID <> " & rID & " " & _
                "GROUP BY Transactions.POAReceiptID " & _
                "HAVING Sum(CASE WHEN Transactions.TransactionType = 'POA' " & _
                "THEN Transactions.Amount ELSE -(Transactions.Amount) END) > 0"
            ' For this customer's non-void receipts, sums POA rows as credit and every other row
            ' with the same POAReceiptID as debit. Rows without a POA and rows for this receipt
            ' are left out, and only positive balances are kept. For example, a POA of 100 with 70
            ' already charged against it yields one row with Balance 30.
            objCmd.CommandText = SQLCompat(SelectCommand)

            ' The reader is closed below before objCmd runs further commands on this connection.
            objData = objCmd.ExecuteReader

            Do Until objData.Read = False
                newRow = _poaDataTable.NewRow
                newRow.Item("POAReceiptID") = objData.Item("POAReceiptID") & ""
                newRow.Item("Balance") = objData.Item("Balance") & ""
                _poaDataTable.Rows.Add(newRow)
            Loop

            objData.Close()

            'Add new POA to data table
            newRow = _poaDataTable.NewRow
            ' The new receipt is appended after the open balances read above, so charges draw on
            ' those earlier balances first and on this payment last.
            newRow.Item("POAReceiptID") = ReceiptId
            newRow.Item("Balance") = _totalPayments
            _poaDataTable.Rows.Add(newRow)
        End If

        ' Save Charges (Entry Payments)
        If Not _editMode Then
            Dim strCharge As String
            _SyncChargeTableWithList()
            Dim chargeDataTable As DataTable
            ' Only charges with a positive ItemPayment are paid. A charge whose DocumentID is not
            ' "0" is recorded with TransactionType Document; any other charge uses its
            ' description.
            For Each dr In _chargesDataTable.Rows
                chargeAmount = dr("ItemPayment")
                Debug.WriteLine("ChargeAmount: " & chargeAmount)
                If chargeAmount > 0 Then
                    If dr("DocumentID") <> "0" Then
                        strCharge = "Document"
                    Else
                        strCharge = dr("Description")
                    End If
                    itemId = Val(dr("ReceiptItemID"))
                    ' Runs on the open connection and transaction and returns the charge split by
                    ' account as AccountID/Amount rows. Each row's Amount replaces chargeAmount.
                    chargeDataTable = _GetAccountCharges(itemId, chargeAmount, cn, Transaction)
                    For Each row In chargeDataTable.Rows
                        ' en to first customer row and clac it out between the accounts
                        accountId = Val(row("AccountID"))
                        chargeAmount = row("Amount")
                        Debug.WriteLine("Pay " & chargeAmount & " on account" & accountId)
                        ' Walks _poaDataTable while the current account amount remains, moving to
                        ' the next row whenever the current balance is used up. It then either
                        ' pays the whole amount from that row or takes what the row has and
                        ' continues. When rows run out, the loop exits and the rest gets no
                        ' transaction. Example: balances 30 then 100 with an account amount of 50
                        ' give inserts of 30 and then 20, leaving on_acct at 80 for the next
                        ' account.
                        Do
                            ' Start with a new account when payment gets to zero.
                            If i = 0 Or (on_acct = 0) Then
                                i = i + 1
                                ' i beyond the row count means every listed POA balance has been
                                ' used.
                                If i <= _poaDataTable.Rows.Count Then
                                    r = _poaDataTable.Rows(i - 1)
                                    on_acct = r.Item("Balance")
                                Else
                                    Exit Do
                                End If
                            End If
                            ' Each insert records this receipt as ReceiptID, along with the
                            ' charged account, the amount drawn and the source row's POAReceiptID.
                            ' PaymentType is On Account and RefTransID is 0.
                            If on_acct >= chargeAmount Then
                                'Pay Order and remove it
                                SelectCommand = "INSERT INTO Transactions " & _
                                    "([ReceiptID], [ReceiptItemID], [AccountID], [Amount], " & _
                                    "[DocumentID], [TransactionType], [PaymentType], " & _
                                    "[RefTransID], [POAReceiptID], CreatedDateStamp) " & _
                                    "VALUES (" & rID & ", " & _
                                    "" & Val(dr("ReceiptItemID") & "") & ", " & _
                                    "" & accountId & ", " & _
                                    "" & CStr(chargeAmount) & ", " & _
                                    "" & dr("DocumentID") & ", " & _
                                    "?, " & _
                                    "'" & "On Account" & "', " & _
                                    "" & "0, " & _
                                    "" & r("POAReceiptID") & ", " & _
                                    "?)"
                                objCmd.CommandText = SelectCommand
                                objCmd.Parameters.Clear()
                                ' Placeholder order is TransactionType, then CreatedDateStamp.
                                objCmd.Parameters.AddWithValue("@TransactionType", strCharge)
                                objCmd.Parameters.AddWithValue("@CreatedDateStamp", Now)
                                objCmd.ExecuteNonQuery()
                                objCmd.Parameters.Clear()
                                on_acct = on_acct - chargeAmount 'Order paid entirely
                                Exit Do
                            ElseIf on_acct > 0 Then
                                ' Pay order and go to next customer & recheck
                                SelectCommand = "INSERT INTO Transactions " & _
                                    "([ReceiptID], [ReceiptItemID], [AccountID], [Amount], " & _
                                    "[DocumentID], [TransactionType], [PaymentType], " & _
                                    "[RefTransID], [POAReceiptID], CreatedDateStamp) " & _
                                    "VALUES (" & rID & ", " & _
                                    "" & Val(dr("ReceiptItemID") & "") & ", " & _
                                    "" & accountId & ", " & _
                                    "" & CStr(on_acct) & ", " & _
                                    "" & dr("DocumentID") & ", " & _
                                    "?, " & _
                                    "'" & "On Account" & "', " & _
                                    "" & "0, " & _
                                    "" & r("POAReceiptID") & ", " & _
                                    "?)"
                                objCmd.CommandText = SelectCommand
                                objCmd.Parameters.Clear()
                                objCmd.Parameters.AddWithValue("@TransactionType", strCharge)
                                objCmd.Parameters.AddWithValue("@CreatedDateStamp", Now)
                                objCmd.ExecuteNonQuery()
                                objCmd.Parameters.Clear()
                                ' The shortfall stays in chargeAmount and on_acct becomes 0, so
                                ' the next pass moves on to the following POA row.
                                chargeAmount = chargeAmount - on_acct 'Order paid with on acct
                                on_acct = 0
                                ' don't need dec here because the looger part pays this amount
                            End If
                        Loop
                    Next
                End If
            Next


            ' Increment Receipt Number (in the same transaction as the POA)
            If AppOptions.GetOption("use_poa_sequence") = "yes" Then
                ' Stores receiptNumber + 1; for example, saving POA 41 leaves 42 as the next
                ' number.
                AppOptions.SetOption("next_poa_number", CStr(receiptNumber + 1), cn, Transaction)
            Else
                AppOptions.SetOption("next_receipt_number", CStr(receiptNumber + 1), cn, Transaction)
            End If


            ' Single commit for the new receipt, its payments, its charge allocations and the
            ' sequence increment.
            Transaction.Commit()
            objCmd.Dispose()
            cn.Close()
            cn.Dispose()

            ' Print receipt
            If CheckBoxPrintReceipt.Checked And Not My.Computer.Keyboard.ShiftKeyDown Then
                ' Printing runs after the commit, so a print failure is shown and logged without
                ' undoing the saved POA. Holding Shift skips printing.
                Try
                    _PrintPOA()
                Catch exception As Exception
                    MessageBox.Show("Unable to print POA." & Environment.NewLine & Environment.NewLine & "Error details: " & exception.Message, "Print receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Logged without a connection or transaction, because the save's connection is
                    ' already closed.
                    LogEvents.LogEvent("Error printing POA", exception.Message, BrateNo.Common.Enums.EventItemTypes.Other, rID)
                End Try
            End If

            'Endorse Checks
            If AppOptions.GetOptionByWorkstation("print_endorsement") = "yes" Then
                ' A typed POA number takes precedence over the sequence number.
                EndorseChecks(_paymentsDataTable.Rows.Cast(Of DataRow)(), "POA", If(txtPOANum.Text.Trim() <> "", txtPOANum.Text.Trim(), receiptNumber), PoaDatePicker.Date)
            End If

        Else
            ' Edit mode commits the event log entry and the payment delete and re-inserts here. No
            ' charge allocation or numbering runs for an edited POA.
            Transaction.Commit()
            objCmd.Dispose()
            cn.Close()
            cn.Dispose()
        End If

        ' Cleared only after the save reaches this point, so the next save logs only payments
        ' changed since.
        _addedPayments.Clear()
        _removedPayments.Clear()

        Dim F As frmMain = MainForm
        F.fStart.InvalidateReceipts()

        ' After saving, the form is marked clean, checked in, given a fresh opened time and
        ' locked.
        _isDirty = False
        _CheckIn(True)
        _poaOpened = Now
        _SetFormCaption(False)
        _SetLockedState(True)
        If CheckBoxSendEmail.Checked Then
            _EmailPOAReceipt(receiptNumber)
        End If

        Return True
    End Function

#End Region

End Class
End Namespace
