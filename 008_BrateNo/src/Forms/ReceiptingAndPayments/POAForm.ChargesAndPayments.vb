' Loads and totals a customer's paid-on-account money, lists the charges still owed, and adds
' payments that can be applied against those charges. _GetPOABalance nets POA credits against
' payoffs already made on charges. _LoadOutstandingCharges fills _chargesDataTable and the
' lvwCharges listview, whose last two columns _RefreshSelectedChargeTotals later reads and
' rewrites. _AddPayment validates the entry and appends it to _paymentsDataTable. Outside edit
' mode it then runs _CalcTotalPayments and _DoAutoPayoff, so _totalPayments, _totalPayoffs and
' _poaBalance together decide how much money is available to apply.
Imports System.Data.OleDb
Imports BrateNo.Forms.ReceiptingAndPayments
Imports System.Globalization


Namespace BrateNo.Forms.ReceiptingAndPayments
Partial Public Class POAForm
    Inherits BratenoFormTemplate

#Region "  Helper Methods  "

    ''' <summary>
    ''' Runs two sums over one open connection and returns credits minus payoffs, so credits of 150
    ''' and payoffs of 40 give 110.
    ''' </summary>
    Private Function _GetPOABalance(ByVal customerId As Integer) As Double
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim sqlString As String
        Dim returnString As String
        Dim balance As Double
        Dim credits As Double
        Dim payoffs As Double

        connection.ConnectionString = DBConStr
        connection.Open()

        ' Get credits (POA transactions on receipts that are not void).
        sqlString = "SELECT Sum(Transactions.Amount) AS Balance " _
            & "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " _
            & "WHERE Receipts.CustomerID = " & customerId _
            & " AND Receipts.Void = <FALSE /> AND Transactions.TransactionType = 'POA'"
        command.Connection = connection
        command.CommandText = SQLCompat(sqlString)
        ' ExecuteScalar gives DBNull or Nothing when no rows match, and appending "" turns that
        ' into an empty string that Val reads as 0, so a customer with no POA history gets a
        ' balance of 0.
        returnString = command.ExecuteScalar & ""
        credits = Val(returnString)

        ' Get payoffs (any POA payment made on a regular charge).
        sqlString = "SELECT Sum(Transactions.Amount) AS Balance " _
            & "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " _
            & "WHERE Receipts.CustomerID = " & customerId _
            & " AND Receipts.Type <> 'Suspended' AND Transactions.Void = <FALSE />" _
            & " AND Transactions.POAReceiptID <> 0 AND Transactions.TransactionType <> 'POA'"
        command.Connection = connection
        command.CommandText = SQLCompat(sqlString)
        returnString = command.ExecuteScalar & ""
        payoffs = Val(returnString)

        balance = credits - payoffs

        ' CLEAN UP.
        command.Dispose()
        connection.Close()
        connection.Dispose()

        Return balance
    End Function

    ''' <summary>
    ''' Builds one row per receipt item whose non-void transactions still sum below zero, then fills
    ''' in its receipt and document details, sorts the rows and shows them. Itemconnection exists
    ''' because the reader on the first connection stays open while each item's charge sum is
    ''' queried.
    ''' </summary>
    Private Sub _LoadOutstandingCharges(ByVal customerId As Integer)
        Dim connection As New OleDbConnection
        Dim command As New OleDbCommand
        Dim Itemconnection As New OleDbConnection
        Dim Itemcommand As New OleDbCommand
        Dim reader As OleDbDataReader = Nothing
        Dim dataRow As DataRow
        Dim newItem As ListViewItem
        Dim sqlString As String
        Dim charges As Double
        Dim itemId As Integer = 0
        Dim dataTable As DataTable

        ' CLEAR THE EXISTING ITEMS.
        lvwCharges.Items.Clear()
        ' Both the listview and the table are emptied first, so reloading does not duplicate rows.
        _chargesDataTable.Rows.Clear()

        Try
        ' CONNECT TO THE DATABASE.
        connection.ConnectionString = DBConStr
        connection.Open()

        Itemconnection.ConnectionString = DBConStr
        Itemconnection.Open()

        ' LOAD THE COMMANDS.
        command.Connection = connection
        Itemcommand.Connection = Itemconnection

        ' Make sure that items that are completely paid are not displayed in the listview.
        sqlString = "SELECT Transactions.DocumentID, Transactions.ReceiptItemID, Transactions.TransactionType, Sum(Transactions.Amount) as ItemBalance " _
                    & "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " _
                    & "WHERE Receipts.CustomerID = " & customerId _
                    & " AND Receipts.Type <> 'Suspended' AND Transactions.Void = <FALSE /> AND Transactions.TransactionType <> 'Refund' AND Transactions.TransactionType <> 'ROA' " _
                    & "GROUP BY Transactions.DocumentID, Transactions.ReceiptItemID, Transactions.TransactionType HAVING Sum(Transactions.Amount) < 0"

        command.CommandText = SQLCompat(sqlString)
        reader = command.ExecuteReader

        ' GET THE OUTSTANDING CHARGES AND CREATE THE DATATABLE ROWS.
        While reader.Read

            ' ItemID numbers rows from 1 in reader order and later becomes the listview Tag, which
            ' links a listview item back to its row after sorting.
            itemId = itemId + 1

            sqlString = "SELECT Sum(Transactions.Amount) AS Charges " _
                        & "FROM Transactions " _
                        & "WHERE Transactions.ReceiptItemID = " & reader("ReceiptItemID") & " " _
                        & "AND Transactions.PaymentType = 'Charge' " _
                        & "AND Transactions.Void = <FALSE /> " _
                        & "GROUP BY Transactions.ReceiptItemID"

            Itemcommand.CommandText = SQLCompat(sqlString)
            Dim chargeResult As Object = Itemcommand.ExecuteScalar
            ' An item with no non-void 'Charge' transactions gets 0 rather than DBNull.
            charges = If(chargeResult Is Nothing OrElse IsDBNull(chargeResult), 0, CDbl(chargeResult))

            ' SET UP THE NEW ROW.
            dataRow = _chargesDataTable.NewRow
            ' ReceiptID and ReceiptNumber start at 0 and DocNumber at "N/A". The second pass
            ' overwrites ReceiptNumber and may replace DocNumber and Description.
            dataRow("ReceiptID") = 0
            dataRow("ReceiptItemID") = reader("ReceiptItemID")
            dataRow("ReceiptNumber") = 0
            ' A null DocumentID becomes 0 here, which skips the document lookup below.
            dataRow("DocumentID") = Val(reader("DocumentID") & "")
            dataRow("DocNumber") = "N/A"
            dataRow("ItemBalance") = reader("ItemBalance")
            dataRow("Description") = reader("TransactionType")
            dataRow("ItemCharges") = charges
            dataRow("ItemID") = itemId
            _chargesDataTable.Rows.Add(dataRow)
        End While

        ' CLOSE THE READER
        reader.Close()

        ' SET THE RECEIPTNUMBER, RECEIPTDATETIME AND DOCNUMBER FOR EACH ROW.
        For Each dataRow In _chargesDataTable.Rows

            ' GET THE RECEIPT INFO FOR THE CHARGE.
            sqlString = "SELECT Receipts.ReceiptDateTime, Receipts.ReceiptNumber FROM Receipts " _
                & "INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID " _
                & "WHERE Transactions.ReceiptItemID = " & dataRow("ReceiptItemID")
            command.CommandText = sqlString
            reader = command.ExecuteReader
            If reader.Read Then
                dataRow("ReceiptDateTime") = Format(reader("ReceiptDateTime"), "Short Date")
                ' Padding to 8 digits, e.g. 1234 to "00001234", makes the text sort below follow
                ' numeric order.
                dataRow("ReceiptNumber") = reader("ReceiptNumber").ToString.PadLeft(8, "0"c)
            End If
            reader.Close()

            ' GET THE DOCUMENT INFO FOR THE CHARGE.
            If dataRow("DocumentID") > 0 Then
                sqlString = "SELECT Documents.DocNumber, Instruments.Name FROM (DocInstruments " _
                    & "INNER JOIN Documents ON DocInstruments.DocID = Documents.DocID) " _
                    & "INNER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " _
                    & "WHERE Documents.DocID = " & dataRow("DocumentID")
                command.CommandText = sqlString
                reader = command.ExecuteReader
                If reader.Read Then
                    dataRow("DocNumber") = reader("DocNumber")
                    dataRow("Description") = reader("Name")
                End If
                reader.Close()
            End If
        Next

        ' SORT THE DATATABLE BY DATE, RECEIPT NUMBER AND DOCUMENT NUMBER.
        _chargesDataTable.DefaultView.Sort = "ReceiptDateTime, ReceiptNumber, DocNumber"
        ' ToTable returns a sorted copy, so _chargesDataTable itself keeps insertion order.
        dataTable = _chargesDataTable.DefaultView.ToTable

        ' NOW ADD THE ITEMS TO THE LISTVIEW.
        For Each dataRow In dataTable.Rows
            ' After the date, the subitems are receipt number, doc number, description, charges,
            ' remaining balance at index 5 and applied amount at index 6, which starts at 0.
            newItem = lvwCharges.Items.Add(Format(DateValue(dataRow("ReceiptDateTime") & ""), "Short Date"))
            newItem.SubItems.Add(dataRow("ReceiptNumber") & "")
            newItem.SubItems.Add(dataRow("DocNumber") & "")
            newItem.SubItems.Add(dataRow("Description") & "")
            newItem.SubItems.Add(Format(dataRow("ItemCharges") & "", "Currency"))
            ' ItemBalance is negative, so -30 shows as a positive 30 owed.
            newItem.SubItems.Add(Format(Math.Abs(CDbl(dataRow("ItemBalance") & "")), "Currency"))
            newItem.SubItems.Add(Format(0, "Currency"))
            newItem.ImageKey = "receipt"
            newItem.Tag = dataRow("ItemID")
        Next

        Finally
        ' CLEAN UP.
        If reader IsNot Nothing Then reader.Close()
        Itemcommand.Dispose()
        command.Dispose()
        Itemconnection.Close()
        Itemconnection.Dispose()
        connection.Close()
        connection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Totals the Amount of every payment row into _totalPayments, then calls _CalcRealTimeBalances
    ''' so the shown balances use the new total.
    ''' </summary>
    Private Sub _CalcTotalPayments()
        Dim total As Double
        Dim dataRow As DataRow

        For Each dataRow In _paymentsDataTable.Rows

            total = total + dataRow("Amount")
        Next

        _totalPayments = total
        _CalcRealTimeBalances()
    End Sub

    ''' <summary>
    ''' Recomputes the applied amount for each checked charge. The money available is _poaBalance +
    ''' _totalPayments - _totalPayoffs, and each item's current application is first added back
    ''' before the smaller of what it owes and what is available is reapplied. Example: with poa
    ''' 100, payments 0, payoffs 30, and an item showing 30 applied and 20 left, the available
    ''' amount is 70. Backing out makes owed 50 and available 100, so 50 is applied and 0 is left.
    ''' </summary>
    Private Sub _RefreshSelectedChargeTotals()
        Dim item As Object
        Dim selChargeAmount As Double
        Dim onAccount As Double
        Dim tempBalance As Double

        For Each item In lvwCharges.CheckedItems
            selChargeAmount = item.SubItems(6).Text
            onAccount = Math.Abs(CDbl(item.SubItems(5).Text))

            ' This is recomputed for each item, so amounts applied to earlier items reduce what
            ' later items can take.
            tempBalance = _poaBalance + _totalPayments - _totalPayoffs

            ' A checked item showing 0 remaining is left untouched.
            If onAccount > 0 Then
                onAccount = onAccount + selChargeAmount
                tempBalance = tempBalance + selChargeAmount
                _totalPayoffs = _totalPayoffs - selChargeAmount
                selChargeAmount = 0

                If onAccount <= tempBalance Then

                    selChargeAmount = onAccount
                    _totalPayoffs = _totalPayoffs + selChargeAmount
                ElseIf tempBalance > 0 Then

                    selChargeAmount = tempBalance
                    _totalPayoffs = _totalPayoffs + selChargeAmount
                End If

                item.SubItems(6).Text = Format(selChargeAmount, "Currency")
                item.SubItems(5).Text = Format(onAccount - selChargeAmount, "Currency")
            End If
        Next

    End Sub

    Private Sub _AddPayment()
        Dim accountBalance As Decimal
        Dim dataRow As DataRow

        ' The balance comes from txtNewBalance only while the label reads "Account Balance:".
        ' Otherwise it is 0, so in refund mode every positive amount fails the refund limit below.
        If lblBalance.Text = "Account Balance:" Then
            accountBalance = txtNewBalance.Text
        Else
            accountBalance = 0
        End If


        ' DO SOME FIELD VALIDATION.
        If cboPaymentType.Text = "" Then
            MessageBox.Show("Please select a payment type.", "Payment Type", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cboPaymentType.Select()
            Exit Sub
        End If

        If IsNumeric(txtAmount.Text) = False Then
            MessageBox.Show("Please enter a numeric value.", "Payment Amount", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtAmount.Focus()
            Exit Sub
        End If

        ' In refund mode the table may hold only one row.
        If _refundMode And _paymentsDataTable.Rows.Count > 0 Then
            MessageBox.Show("You can only enter one refund per receipt.", "Add Refund", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtAmount.Focus()
            Exit Sub
        End If

        ' Don't let the user post a negative amount to a customer account. Certain payment types wouldn't make sense.
        If CDec(txtAmount.Text) <= 0 Then
            MessageBox.Show("You cannot post a negative amount to a customer account.", "Payment Amount", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtAmount.Focus()
            Exit Sub
        End If

        ' Don't let the user refund more than the account balance.
        If _refundMode And CDec(txtAmount.Text) > accountBalance Then
            MessageBox.Show("You cannot refund more than the account balance.", "Refund Amount", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtAmount.SelectAll()
            txtAmount.Select()
            Exit Sub
        End If

        ' The reference is demanded only when _refRequired is set.
        If _refRequired And txtReference.Text = "" Then
            MessageBox.Show("Reference field is required.  Please enter the reference info.", "Payment Reference", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtReference.Focus()
            Exit Sub
        End If

        dataRow = _paymentsDataTable.NewRow
        dataRow("PaymentTypeID") = cboPaymentType.Value
        dataRow("PaymentType") = cboPaymentType.Text
        dataRow("Amount") = txtAmount.Text
        dataRow("Reference") = txtReference.Text
        _paymentsDataTable.Rows.Add(dataRow)
        ' Keeps a label such as the amount in the current culture's currency format followed by
        ' the payment type name.
        _addedPayments.Add(Decimal.Parse(dataRow("Amount")).ToString("C2", System.Globalization.CultureInfo.CurrentCulture) & " " & dataRow("PaymentType"))

        ' In edit mode the totals and automatic payoff are not recalculated here.
        If Not _editMode Then
            _CalcTotalPayments()
            _DoAutoPayoff()
        End If

        txtReference.Text = ""
        ' The entry fields are reset and the payment types reloaded before the payment controls
        ' are updated.
        _LoadPaymentTypes()
        txtAmount.Text = ""
        txtAmount.Focus()
        txtAmount.SelectAll()
        _UpdatePaymentControls()

        ' Marks the form as changed and records on _originalPoa that a payment was added.
        _isDirty = True
        _originalPoa.PaymentAdded = True
    End Sub
#End Region

End Class
End Namespace
