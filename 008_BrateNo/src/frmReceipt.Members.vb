Namespace BrateNo
Partial Public Class frmReceipt

    ' Filled by frmReceiptPayment when its OK is pressed.
    Friend ciReturnTo As EnumsAndStructs.CustomerInfo
    Public dtPayments As DataTable
    Public dChange As Decimal
    Public sChangeType As String

    ' One row per receipt item shown in gridEntries. EntryID ties an entry to its rows in
    ' dtInputs; ReceiptItemID is set once the item is saved.
    Public dtEntries As DataTable

    Public Sub New()
        InitializeComponent()

        dtEntries = New DataTable
        dtEntries.Columns.Add("EntryID", GetType(Integer))
        dtEntries.Columns.Add("ReceiptItemID", GetType(Integer))
        dtEntries.Columns.Add("DocumentID", GetType(Integer))
        dtEntries.Columns.Add("InstrumentID", GetType(Integer))
        dtEntries.Columns.Add("AccountID", GetType(Integer))
        dtEntries.Columns.Add("Description")
        dtEntries.Columns.Add("ChargeTotal", GetType(Decimal))

        dtInputs = New DataTable
        dtInputs.Columns.Add("EntryID", GetType(Integer))
        dtInputs.Columns.Add("InternalType")
        dtInputs.Columns.Add("Value")
        dtInputs.Columns.Add("FeeInputID", GetType(Integer))

        dtCharges = New DataTable
        dtCharges.Columns.Add("EntryID", GetType(Integer))
        dtCharges.Columns.Add("FeeItemID", GetType(Integer))
        dtCharges.Columns.Add("AccountID", GetType(Integer))
        dtCharges.Columns.Add("Amount", GetType(Decimal))

        dtPayments = New DataTable
        dtPayments.Columns.Add("PaymentType")
        dtPayments.Columns.Add("Amount", GetType(Decimal))
        dtPayments.Columns.Add("Reference")

        gridEntries.DataSource = dtEntries
    End Sub

    Private Sub frmReceipt_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadInstruments()
        LoadCashDrawers()
        If iReceiptID = 0 Then
            ReceiptDatePicker.Date = Today
            txtReceiptTime.Text = Now.ToShortTimeString
            _SetLocked(False)
        End If
        ShowTotals()
    End Sub

    ''' <summary>
    ''' Fills the instrument list from the Instruments table, by name.
    ''' </summary>
    Public Sub LoadInstruments()
        Dim con As New OleDb.OleDbConnection(DBConStr)
        Dim da As New OleDb.OleDbDataAdapter("SELECT InstrumentID, Name FROM Instruments ORDER BY Name", con)
        Dim dt As New DataTable
        da.Fill(dt)
        cboInstrumentType.DisplayMember = "Name"
        cboInstrumentType.ValueMember = "InstrumentID"
        cboInstrumentType.DataSource = dt
        con.Dispose()
    End Sub

    ''' <summary>
    ''' The entry that holds a saved receipt item, or 0 when none does.
    ''' </summary>
    Function GetEntryID(iReceiptItemID As Integer) As Integer
        For Each dr As DataRow In dtEntries.Rows
            If dr.RowState <> DataRowState.Deleted AndAlso Val(dr("ReceiptItemID") & "") = iReceiptItemID Then
                Return dr("EntryID")
            End If
        Next
        Return 0
    End Function

    Function ReceiptTotal() As Decimal
        Dim total As Decimal = 0
        For Each dr As DataRow In dtEntries.Rows
            If dr.RowState <> DataRowState.Deleted Then total += Val(dr("ChargeTotal") & "")
        Next
        Return total
    End Function

    Function PaymentTotal() As Decimal
        Dim total As Decimal = 0
        For Each dr As DataRow In dtPayments.Rows
            If dr.RowState <> DataRowState.Deleted Then total += Val(dr("Amount") & "")
        Next
        Return total
    End Function

    Sub ShowTotals()
        lvPayments.Items.Clear()
        For Each dr As DataRow In dtPayments.Rows
            If dr.RowState = DataRowState.Deleted Then Continue For
            Dim item As ListViewItem = lvPayments.Items.Add(dr("PaymentType") & "")
            item.SubItems.Add(Format(Val(dr("Amount") & ""), "Currency"))
            item.SubItems.Add(dr("Reference") & "")
        Next
        lblReceiptTotal.Text = Format(ReceiptTotal, "Currency")
        lblPaymentTotal.Text = Format(PaymentTotal, "Currency")
        lblProof.Text = Format(ReceiptTotal - PaymentTotal, "Currency")
        lblItemCount.Text = dtEntries.Select().Length & " Item(s)"
    End Sub

    ''' <summary>
    ''' Loads a saved receipt: its header, items with their charges, and its payments.
    ''' </summary>
    Public Sub OpenReceipt(receiptId As Integer)
        Dim con As New OleDb.OleDbConnection(DBConStr)
        Dim cmd As New OleDb.OleDbCommand
        Dim rdr As OleDb.OleDbDataReader

        iReceiptID = receiptId
        con.Open()
        cmd.Connection = con

        cmd.CommandText = "SELECT * FROM Receipts WHERE ReceiptID = " & receiptId
        rdr = cmd.ExecuteReader
        If rdr.Read Then
            txtReceiptNumber.Text = rdr("ReceiptNumber") & ""
            If IsDate(rdr("ReceiptDateTime") & "") Then
                ReceiptDatePicker.Date = CDate(rdr("ReceiptDateTime")).Date
                txtReceiptTime.Text = CDate(rdr("ReceiptDateTime")).ToShortTimeString
            End If
            ciCustomer = Nothing
            ciCustomer.CustomerID = rdr("CustomerID") & ""
            ciCustomer.Name = rdr("CustomerName") & ""
            ciCustomer.Address1 = rdr("CustomerAdd1") & ""
            ciCustomer.Address2 = rdr("CustomerAdd2") & ""
            ciCustomer.City = rdr("CustomerCity") & ""
            ciCustomer.State = rdr("CustomerState") & ""
            ciCustomer.Zip = rdr("CustomerZip") & ""
            ciCustomer.Email = rdr("CustomerEmail") & ""
            ciReturnTo = Nothing
            ciReturnTo.Name = rdr("ReturnName") & ""
            ciReturnTo.Address1 = rdr("ReturnAdd1") & ""
            ciReturnTo.Address2 = rdr("ReturnAdd2") & ""
            ciReturnTo.City = rdr("ReturnCity") & ""
            ciReturnTo.State = rdr("ReturnState") & ""
            ciReturnTo.Zip = rdr("ReturnZip") & ""
            txtReceivedFrom.Text = ciCustomer.Name
            lblCustomer.Text = FormatAddress(ciCustomer)
            lblReturnTo.Text = FormatAddress(ciReturnTo)
            txtMemo.Text = rdr("Memo") & ""
            lblVoid.Visible = Not IsDBNull(rdr("Void")) AndAlso CBool(rdr("Void"))
            _cashDrawerId = Val(rdr("CashDrawerID") & "")
            cboCashDrawers.SelectedValue = _cashDrawerId
        End If
        rdr.Close()

        dtEntries.Rows.Clear()
        cmd.CommandText = SQLCompat("SELECT ReceiptItems.ReceiptItemID, ReceiptItems.DocID, ReceiptItems.InstrumentID, ReceiptItems.Description, " & _
            "(SELECT Sum(-Amount) FROM Transactions WHERE Transactions.ReceiptItemID = ReceiptItems.ReceiptItemID AND PaymentType = 'Charge' AND Void = <FALSE />) AS Charges, " & _
            "(SELECT Max(AccountID) FROM Transactions WHERE Transactions.ReceiptItemID = ReceiptItems.ReceiptItemID AND PaymentType = 'Charge') AS AccountID " & _
            "FROM ReceiptItems WHERE ReceiptID = " & receiptId & " ORDER BY SortOrder")
        rdr = cmd.ExecuteReader
        While rdr.Read
            Dim dr As DataRow = dtEntries.NewRow
            dr("EntryID") = dtEntries.Rows.Count + 1
            dr("ReceiptItemID") = rdr("ReceiptItemID")
            dr("DocumentID") = Val(rdr("DocID") & "")
            dr("InstrumentID") = Val(rdr("InstrumentID") & "")
            dr("AccountID") = Val(rdr("AccountID") & "")
            dr("Description") = rdr("Description") & ""
            dr("ChargeTotal") = Val(rdr("Charges") & "")
            dtEntries.Rows.Add(dr)
        End While
        rdr.Close()

        ' Each item's charges as saved, one a fee item; what was paid from prepaid balances shows in
        ' the payment status.
        dtCharges.Rows.Clear()
        cmd.CommandText = SQLCompat("SELECT ReceiptItemID, FeeItemID, AccountID, -Amount AS Amount FROM Transactions WHERE ReceiptID = ?" & _
            " AND PaymentType = 'Charge' AND Void = <FALSE /> ORDER BY TransactionID")
        cmd.Parameters.AddWithValue("?", receiptId)
        rdr = cmd.ExecuteReader
        While rdr.Read
            dtCharges.Rows.Add(GetEntryID(Val(rdr("ReceiptItemID") & "")), rdr("FeeItemID"), Val(rdr("AccountID") & ""), Val(rdr("Amount") & ""))
        End While
        rdr.Close()
        ' Each item's inputs as saved, which its charge editor offers again and the save keeps.
        dtInputs.Rows.Clear()
        cmd.CommandText = "SELECT ReceiptInputs.ReceiptItemID, FeeInputs.InternalType, ReceiptInputs.Value, ReceiptInputs.FeeInputID FROM ReceiptInputs INNER JOIN ReceiptItems ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID " & _
            "LEFT JOIN FeeInputs ON FeeInputs.FeeInputID = ReceiptInputs.FeeInputID WHERE ReceiptItems.ReceiptID = ? ORDER BY ReceiptInputs.ReceiptInputID"
        rdr = cmd.ExecuteReader
        While rdr.Read
            dtInputs.Rows.Add(GetEntryID(Val(rdr("ReceiptItemID") & "")), rdr("InternalType"), rdr("Value"), rdr("FeeInputID"))
        End While
        rdr.Close()
        cmd.CommandText = SQLCompat("SELECT SUM(Amount) FROM Transactions WHERE ReceiptID = ? AND PaymentType = 'On Account' AND POAReceiptID <> 0 AND Void = <FALSE />")
        Dim paidOnAccount As Decimal = Val(cmd.ExecuteScalar() & "")
        cmd.Parameters.Clear()
        lblPOA.Text = "      " & Format(paidOnAccount, "Currency") & " paid from prepaid balance"
        lblPOA.Visible = paidOnAccount > 0
        linkDetails.Visible = lblPOA.Visible

        dtPayments.Rows.Clear()
        ' A payment is kept in parts, one a charge it paid; what was drawn from a prepaid balance names its POA.
        cmd.CommandText = SQLCompat("SELECT PaymentType, SUM(Amount) AS Amount, PaymentReference FROM Transactions WHERE ReceiptID = " & receiptId & _
            " AND PaymentType <> 'Charge' AND TransactionType <> 'Refund' AND POAReceiptID IS NULL AND Void = <FALSE /> GROUP BY PaymentType, PaymentReference ORDER BY MIN(TransactionID)")
        rdr = cmd.ExecuteReader
        While rdr.Read
            dtPayments.Rows.Add(rdr("PaymentType") & "", Val(rdr("Amount") & ""), rdr("PaymentReference") & "")
        End While
        rdr.Close()
        con.Close()

        Me.Text = "Receipt " & txtReceiptNumber.Text
        ShowTotals()
        _SetLocked(True)
    End Sub

    ''' <summary>
    ''' Saves the receipt in one transaction: the header, one item per entry with its document, its
    ''' inputs and its charge (stored negative, PaymentType 'Charge'), the payments and any change, then pays what is
    ''' still owing from the customer's prepaid balances. A receipt already saved has its items
    ''' and transactions rewritten. Returns False when nothing was saved.
    ''' </summary>
    Function ProcessReceipt() As Boolean
        Dim con As New OleDb.OleDbConnection, cmd As New OleDb.OleDbCommand
        Dim trans As OleDb.OleDbTransaction
        Dim sSQL As String, receiptDate As String, receiptNumber As Integer
        Dim bNew As Boolean = (iReceiptID = 0)
        Dim documentsMade As New List(Of DataRow)

        If dtEntries.Select().Length = 0 Then
            MessageBox.Show("There are no items on this receipt.", "Receipt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' What the payments leave owing must be covered by a debit customer's prepaid balances, which
        ' pay it when the receipt is saved (DoDebitPayoff).
        Dim prepaid As Decimal = 0
        Dim debit As Boolean = Val(ciCustomer.CustomerID & "") > 0 AndAlso New Services.CustomerService(SqlConnectionString).IsDebitCustomer(Val(ciCustomer.CustomerID & ""))
        If debit Then
            prepaid = GetOpenPOAs(Val(ciCustomer.CustomerID & ""), Now).Rows.Cast(Of DataRow).Sum(Function(r) CDec(Val(r("Balance") & "")))
        End If
        If ReceiptTotal() - PaymentTotal() > prepaid Then
            MessageBox.Show("Payments should equal charges. Proof must be zero.", "Receipt", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        receiptDate = If(ReceiptDatePicker.Date.HasValue, ReceiptDatePicker.Date.Value, Today).ToShortDateString & " " & txtReceiptTime.Text
        If Not IsDate(receiptDate) Then receiptDate = Now.ToShortDateString & " " & Now.ToShortTimeString
        If String.IsNullOrEmpty(ciCustomer.Name) Then ciCustomer.Name = txtReceivedFrom.Text

        con.ConnectionString = DBConStr
        con.Open()
        trans = con.BeginTransaction
        cmd.Connection = con
        cmd.Transaction = trans

        Try
            If bNew Then
                receiptNumber = Val(AppOptions.GetOption("next_receipt_number") & "")
                If receiptNumber = 0 Then receiptNumber = 1
                sSQL = "INSERT INTO Receipts ([CashDrawerID], [UserID], [ReceiptNumber], [ReceiptDateTime], [CustomerID], [CustomerName], [CustomerAdd1], [CustomerAdd2], [CustomerCity], " & _
                    "[CustomerState], [CustomerZip], [CustomerEmail], [Memo], [ReturnName], [ReturnAdd1], [ReturnAdd2], [ReturnCity], [ReturnState], [ReturnZip], [Type], [Void], [CreateDateTime]) " & _
                    "VALUES (" & Val(cboCashDrawers.SelectedValue & "") & ", " & CurrentUser.UserID & ", '" & receiptNumber & "', <DT>" & receiptDate & "</DT>, " & Val(ciCustomer.CustomerID & "") & _
                    ", ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 'Receipt', <FALSE />, <DT>" & Now & "</DT>)"
            Else
                sSQL = "UPDATE Receipts SET [ReceiptDateTime] = <DT>" & receiptDate & "</DT>, [CustomerID] = " & Val(ciCustomer.CustomerID & "") & ", [CustomerName] = ?, [CustomerAdd1] = ?, " & _
                    "[CustomerAdd2] = ?, [CustomerCity] = ?, [CustomerState] = ?, [CustomerZip] = ?, [CustomerEmail] = ?, [Memo] = ?, [ReturnName] = ?, [ReturnAdd1] = ?, " & _
                    "[ReturnAdd2] = ?, [ReturnCity] = ?, [ReturnState] = ?, [ReturnZip] = ?, [Changed] = <TRUE />, [LastModDateTime] = <DT>" & Now & "</DT> WHERE ReceiptID = " & iReceiptID
            End If
            cmd.CommandText = SQLCompat(sSQL)
            cmd.Parameters.Clear()
            For Each value In {ciCustomer.Name, ciCustomer.Address1, ciCustomer.Address2, ciCustomer.City, ciCustomer.State, ciCustomer.Zip, ciCustomer.Email, txtMemo.Text,
                               ciReturnTo.Name, ciReturnTo.Address1, ciReturnTo.Address2, ciReturnTo.City, ciReturnTo.State, ciReturnTo.Zip}
                cmd.Parameters.AddWithValue("?", value & "")
            Next
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            If bNew Then
                cmd.CommandText = "SELECT @@IDENTITY"
                iReceiptID = CInt(cmd.ExecuteScalar())
            Else
                ' The edit is logged as ReceiptProcessor.SaveReceipt logs one: Modified, each entry added and
                ' each saved item no longer listed (ItemType Receipt, the Receipt Audit Log's).
                Dim receiptLog = Global.BrateNo.Common.Enums.EventItemTypes.Receipt
                LogEvents.LogEvent("Modified", "Receipt " & txtReceiptNumber.Text & " was modified.", receiptLog, iReceiptID, con, trans)
                For Each dr As DataRow In dtEntries.Select("ReceiptItemID IS NULL")
                    LogEvents.LogEvent("Item Added", dr("Description") & " item added to receipt.", receiptLog, iReceiptID, con, trans)
                Next
                Dim kept = dtEntries.Select().Select(Function(dr) Val(dr("ReceiptItemID") & "")).ToList()
                Dim saved As New DataTable
                cmd.CommandText = "SELECT ReceiptItems.ReceiptItemID, ReceiptItems.DocID, ReceiptItems.Description, Documents.DocNumber FROM ReceiptItems " & _
                    "LEFT JOIN Documents ON Documents.DocID = ReceiptItems.DocID WHERE ReceiptItems.ReceiptID = " & iReceiptID
                saved.Load(cmd.ExecuteReader())
                For Each dr As DataRow In saved.Rows
                    If kept.Contains(Val(dr("ReceiptItemID") & "")) Then Continue For
                    LogEvents.LogEvent("Item Removed", If(Val(dr("DocID") & "") > 0, "Document " & dr("DocNumber") & " " & dr("Description") & " removed from receipt.",
                        dr("Description") & " item removed from receipt."), receiptLog, iReceiptID, con, trans)
                Next
                'Remove items, their inputs and transactions before re-saving
                cmd.CommandText = "DELETE FROM ReceiptInputs WHERE ReceiptItemID IN (SELECT ReceiptItemID FROM ReceiptItems WHERE ReceiptID = ?)"
                cmd.Parameters.AddWithValue("?", iReceiptID)
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                cmd.CommandText = "DELETE FROM Transactions WHERE ReceiptID = " & iReceiptID
                cmd.ExecuteNonQuery()
                cmd.CommandText = "DELETE FROM ReceiptItems WHERE ReceiptID = " & iReceiptID
                cmd.ExecuteNonQuery()
            End If

            Dim sortOrder As Integer = 0
            Dim owing As New List(Of Object())
            For Each dr As DataRow In dtEntries.Rows
                If dr.RowState = DataRowState.Deleted Then Continue For
                sortOrder += 1
                ' An entry with no document yet is recorded now as its numbered document (an entry of a
                ' saved receipt keeps its own, which takes the entry's values).
                If Val(dr("DocumentID") & "") = 0 Then documentsMade.Add(dr)
                dr("DocumentID") = _SaveEntryDocument(dr("EntryID"), Val(dr("DocumentID") & ""), Val(dr("InstrumentID") & ""), CDate(receiptDate), con, trans)
                cmd.CommandText = "INSERT INTO ReceiptItems ([ReceiptID], [DocID], [InstrumentID], [Description], [ChargeTotal], [SortOrder], [DepartmentID]) VALUES (" & _
                    iReceiptID & ", " & Val(dr("DocumentID") & "") & ", " & Val(dr("InstrumentID") & "") & ", ?, " & Val(dr("ChargeTotal") & "") & ", " & sortOrder & ", " & CurrentUser.CurrentDeptID & ")"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@Description", dr("Description") & "")
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                cmd.CommandText = "SELECT TOP 1 ReceiptItemID FROM ReceiptItems ORDER BY ReceiptItemID DESC"
                dr("ReceiptItemID") = CInt(cmd.ExecuteScalar())
                For Each given In dtInputs.Select("EntryID = " & dr("EntryID"))
                    cmd.CommandText = "INSERT INTO ReceiptInputs ([ReceiptItemID], [FeeInputID], [Value]) VALUES (?, ?, ?)"
                    cmd.Parameters.Clear()
                    For Each value In {dr("ReceiptItemID"), given("FeeInputID"), given("Value") & ""}
                        cmd.Parameters.AddWithValue("?", value)
                    Next
                    cmd.ExecuteNonQuery()
                Next
                cmd.Parameters.Clear()

                ' One charge a fee item of the entry; an entry with none charges its total to its account.
                Dim charges = dtCharges.Select("EntryID = " & dr("EntryID")).Select(Function(c) New Object() {c("FeeItemID"), c("AccountID"), c("Amount")}).ToList()
                If charges.Count = 0 Then charges.Add({DBNull.Value, Val(dr("AccountID") & ""), Val(dr("ChargeTotal") & "")})
                For Each charge In charges
                    owing.Add({dr("ReceiptItemID"), CInt(Val(dr("DocumentID") & "")), charge(1), CDec(charge(2))})
                    cmd.CommandText = "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [FeeItemID], [AccountID], [Amount], [DocumentID], [TransactionType], [PaymentType], [Void], [ReceiptVoid], CreatedDateStamp) " & _
                        "VALUES (?, ?, ?, ?, ?, ?, 'Document', 'Charge', 0, 0, ?)"
                    cmd.Parameters.Clear()
                    For Each value In {iReceiptID, dr("ReceiptItemID"), charge(0), charge(1), -CDec(charge(2)), Val(dr("DocumentID") & ""), Now}
                        cmd.Parameters.AddWithValue("?", value)
                    Next
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                Next
            Next

            ' A payment pays the charges in turn, each part kept with the charge's item, document, type
            ' and account (a statement and the open items read what an item was paid, the prepaid payoff
            ' and the balances what each charge was); what is left when all are paid, and an On Account
            ' payment, stay with the receipt.
            For Each dr As DataRow In dtPayments.Rows
                If dr.RowState = DataRowState.Deleted Then Continue For
                Dim left As Decimal = Val(dr("Amount") & "")
                Do
                    Dim item = If(left > 0 AndAlso dr("PaymentType") & "" <> "On Account", owing.FirstOrDefault(Function(o) CDec(o(3)) > 0), Nothing)
                    Dim part = If(item Is Nothing, left, Math.Min(left, CDec(item(3))))
                    ' Change comes back from the payment dialog as a negative row, kept as a refund in the
                    ' refund type chosen there.
                    cmd.CommandText = "INSERT INTO Transactions ([ReceiptID], [ReceiptItemID], [DocumentID], [AccountID], [Amount], [TransactionType], [PaymentType], [PaymentReference], [Void], [ReceiptVoid], CreatedDateStamp) VALUES (" & _
                        iReceiptID & ", ?, ?, ?, ?, '" & If(part < 0, "Refund", If(item Is Nothing, "Payment", "Document")) & "', ?, ?, 0, 0, ?)"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@ReceiptItemID", If(item Is Nothing, DBNull.Value, item(0)))
                    cmd.Parameters.AddWithValue("@DocumentID", If(item Is Nothing, DBNull.Value, item(1)))
                    cmd.Parameters.AddWithValue("@AccountID", If(item Is Nothing, DBNull.Value, item(2)))
                    cmd.Parameters.AddWithValue("@Amount", part)
                    cmd.Parameters.AddWithValue("@PaymentType", dr("PaymentType") & "")
                    cmd.Parameters.AddWithValue("@PaymentReference", dr("Reference") & "")
                    cmd.Parameters.AddWithValue("@CreatedDateStamp", Now)
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    If item IsNot Nothing Then item(3) = CDec(item(3)) - part
                    left -= part
                Loop While left > 0
            Next

            ' Only a debit customer's receipt is paid from prepaid balances, as ReceiptProcessor does.
            If debit Then DoDebitPayoff(con, trans)

            trans.Commit()
        Catch ex As Exception
            trans.Rollback()
            If bNew Then iReceiptID = 0
            ' The documents rolled back are made again by the next save.
            For Each dr In documentsMade
                dr("DocumentID") = 0
            Next
            con.Close()
            MessageBox.Show("The receipt could not be saved." & vbCrLf & ex.Message, "Receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        con.Close()

        If bNew Then
            txtReceiptNumber.Text = receiptNumber
            AppOptions.SetOption("next_receipt_number", (receiptNumber + 1).ToString, Nothing, Nothing)
        End If

        If chkPrintReceipt.Checked Then PrintReceipt(iReceiptID)
        If SendEmailCheckBox.Checked Then EmailReceipt()

        If TypeOf MainForm Is frmMain Then CType(MainForm, frmMain).fStart.InvalidateReceipts()
        Return True
    End Function

    ''' <summary>
    ''' Records the entry's document as ReceiptProcessor.SaveReceipt does (Automation.Documents.Document,
    ''' numbered by the department) in the save's transaction: at the receipt's time, for the receipt
    ''' and its customer, with the parties, amounts, pages, document date, file number, book and page
    ''' and assessor numbers typed in the entry's inputs, its workflow's Created step completed.
    ''' The entry's document kept (documentId above 0) takes, as ReceiptProcessor gives one that exists,
    ''' the customer, the return-to, the pages, the file number (its own where none is typed, as the
    ''' auto number stands for none) and the amounts typed above 0. Returns its DocID.
    ''' </summary>
    Private Function _SaveEntryDocument(ByVal entryId As Integer, ByVal documentId As Integer, ByVal instrumentId As Integer, ByVal recorded As Date, ByVal con As OleDb.OleDbConnection, ByVal trans As OleDb.OleDbTransaction) As Integer
        Dim typed = Function(internalType As String) GetInternalInputValue(internalType, entryId)
        Dim amount = Function(internalType As String) If(IsNumeric(typed(internalType)) AndAlso Val(typed(internalType)) > 0, CDec(typed(internalType)), New Decimal?)
        Dim doc As New Automation.Documents.Document(instrumentId, CurrentUser.CurrentDeptID, recorded, CInt(Val(typed("pages"))), "Receipts") With {
            .ReceiptID = iReceiptID, .CustomerID = CInt(Val(ciCustomer.CustomerID & "")), .ReceivedFrom = ciCustomer.Name, .FileNumber = typed("fileno"),
            .Consideration = amount("cn"), .MortgageAmount = amount("mtgamount"), .DocumentDate = If(IsDate(typed("docdate")), CDate(typed("docdate")), New Date?),
            .ReturnTo = New Automation.Documents.Document.NameAndAddress With {.Name = ciReturnTo.Name, .Address1 = ciReturnTo.Address1, .Address2 = ciReturnTo.Address2,
                                                                           .City = ciReturnTo.City, .State = ciReturnTo.State, .Zip = ciReturnTo.Zip}}
        If documentId > 0 Then
            Dim update As New OleDb.OleDbCommand("UPDATE Documents SET CustomerID = ?, ReturnTo = ?, ReturnAdd1 = ?, ReturnAdd2 = ?, ReturnCity = ?, ReturnState = ?, ReturnZip = ?, Pages = ?, " &
                "FileNumber = COALESCE(NULLIF(?, ''), FileNumber), Consideration = COALESCE(?, Consideration), MortgageAmount = COALESCE(?, MortgageAmount) WHERE DocID = ?", con, trans)
            For Each value In {doc.CustomerID, doc.ReturnTo.Name, doc.ReturnTo.Address1, doc.ReturnTo.Address2, doc.ReturnTo.City, doc.ReturnTo.State, doc.ReturnTo.Zip, doc.Pages,
                               doc.FileNumber, doc.Consideration, doc.MortgageAmount, documentId}
                update.Parameters.AddWithValue("?", value)
            Next
            update.ExecuteNonQuery()
            Return documentId
        End If
        If typed("grantor") <> "" Then doc.AddGrantor(typed("grantor"))
        If typed("grantee") <> "" Then doc.AddGrantee(typed("grantee"))
        For Each assessorNumber In GetInternalInputValues("a_num", entryId).Where(Function(a) a.Trim <> "")
            doc.AssessorNumbers.Add(New Automation.Documents.AssessorNumber(assessorNumber) With {.FromReceipt = True})
        Next
        doc.Save(New ServerDataDC(con) With {.Transaction = trans})
        ' The book and page typed stand where the instrument's book type numbers none.
        If typed("book") & typed("page") <> "" Then
            Dim cmd As New OleDb.OleDbCommand("UPDATE DocInstruments SET Book = ?, Page = ? WHERE DocID = ? AND (Book IS NULL OR Book = '')", con, trans)
            For Each value In {typed("book"), typed("page"), doc.DocID}
                cmd.Parameters.AddWithValue("?", value)
            Next
            cmd.ExecuteNonQuery()
        End If
        WorkflowTaskComplete(doc.DocID, EnumsAndStructs.WorkflowTaskKeys.Created, con, trans, True)
        Return doc.DocID
    End Function

    ''' <summary>
    ''' Takes the payments in the payment dialog; on its OK the receipt holds the customer, the
    ''' payments and any change it hands back.
    ''' </summary>
    Private Sub btnPayments_Click(sender As Object, e As EventArgs) Handles btnPayments.Click
        ' The dialog hands its payments to its owner, this receipt (given as Owner: ShowDialog(Me)
        ' makes the main window the owner of a dialog over an MDI child under Mono).
        Using payment As New frmReceiptPayment With {.ReceiptTotal = ReceiptTotal(), .EditMode = (iReceiptID <> 0), .Owner = Me, .ReturnToName = ciReturnTo.Name,
                .ReturnToAddress1 = ciReturnTo.Address1, .ReturnToAddress2 = ciReturnTo.Address2, .ReturnToCity = ciReturnTo.City, .ReturnToState = ciReturnTo.State, .ReturnToZip = ciReturnTo.Zip}
            If payment.ShowDialog() = DialogResult.OK Then
                ' A dialog left without a name keeps the name typed in Received From (the save takes it).
                If ciCustomer.Name <> "" Then txtReceivedFrom.Text = ciCustomer.Name
                lblCustomer.Text = FormatAddress(ciCustomer)
                lblReturnTo.Text = FormatAddress(ciReturnTo)
                ShowTotals()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Voids the saved receipt with all its transactions, the reason given added to its memo and
    ''' logged 'Receipt Voided' (what the Receipt Audit Log and View Details list), in one transaction.
    ''' </summary>
    Private Sub tbbVoidReceipt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbVoidReceipt.ItemClick, VoidERecordingBarButton.ItemClick
        If iReceiptID = 0 Then Return
        Dim voidReason As String = InputBox("Reason for voiding this receipt:", "Void Receipt").Trim()
        If voidReason = "" Then Return
        VoidReceiptAndTransactions(iReceiptID, txtMemo.Text & Environment.NewLine & voidReason, "Receipt Voided", "Receipt " & txtReceiptNumber.Text & " was voided: " & voidReason)
        OpenReceipt(iReceiptID)
        ShowTotals()
        If TypeOf MainForm Is frmMain Then CType(MainForm, frmMain).fStart.InvalidateReceipts()
    End Sub

    Private Sub EmailReceiptBarButton_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EmailReceiptBarButton.ItemClick
        If iReceiptID <> 0 Then EmailReceipt()
    End Sub

    ''' <summary>
    ''' Sends the saved receipt to the customer's email in the workstation's email_receipt_size
    ''' format; a failure is told, not thrown.
    ''' </summary>
    Private Sub EmailReceipt()
        Try
            Dim helper As New Global.BrateNo.Classes.ReceiptHelper(iReceiptID, AppOptions.GetOptionByWorkstation("email_receipt_size"), txtReceiptNumber.Text, ciCustomer.Email & "", ciCustomer.Name & "")
            helper.EmailReceipt()
        Catch ex As Exception
            MessageBox.Show("Unable to send email." & Environment.NewLine & Environment.NewLine & "Error details: " & ex.Message, "Email receipt", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogEvents.LogEvent("Error emailing receipt", ex.Message, Global.BrateNo.Common.Enums.EventItemTypes.ErrorEvent, iReceiptID)
        End Try
    End Sub

    ''' <summary>View Transactions, the payment status (paid from prepaid balances) and its Details link open the receipt's transactions.</summary>
    Private Sub BarButtonItemViewTransactions_ItemClick(sender As Object, e As EventArgs) Handles BarButtonItemViewTransactions.ItemClick, lblPOA.Click, linkDetails.LinkClicked
        If iReceiptID <> 0 Then ShowSupportReceiptDetails(iReceiptID, Global.BrateNo.Common.Enums.ReceiptTypes.Receipt)
    End Sub

    Private Sub tbbSave_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSave.ItemClick
        If ProcessReceipt() Then
            Me.Close()
        End If
    End Sub

    Private Sub tbbCancel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbCancel.ItemClick
        Me.Close()
    End Sub

    Private Sub tbbPrintReceipt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbPrintReceipt.ItemClick
        ' Only a saved receipt can be printed.
        If iReceiptID <> 0 Then PrintReceipt(iReceiptID)
    End Sub

    Private Sub btnDeleteCharge_Click(sender As Object, e As EventArgs) Handles btnDeleteCharge.Click
        ' The selected entries go with their inputs and charges.
        Dim rows As New List(Of DataRow)
        For Each rowHandle As Integer In gvEntries.GetSelectedRows()
            Dim dr As DataRow = gvEntries.GetDataRow(rowHandle)
            If dr IsNot Nothing Then rows.Add(dr)
        Next
        For Each dr As DataRow In rows
            For Each input As DataRow In dtInputs.Select("EntryID = " & Val(dr("EntryID") & ""))
                input.Delete()
            Next
            _RemoveEntryCharges(dr("EntryID"))
            dr.Delete()
        Next
        ShowTotals()
    End Sub

End Class
End Namespace
