Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Receipts (frmReceipt): a receipt's charges and payments saved through the form's own save, and
''' what is still owing paid from the customer's prepaid (POA) balance. Needs a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class ReceiptTests

    ''' <summary>
    ''' Replaces the database with a fresh one and logs in as admin, so that each test starts from
    ''' the same data and user. The class's "modMain" collection keeps xUnit from running these
    ''' tests alongside others in that collection, since they share the module's state. MainForm is
    ''' cleared so that no main window from an earlier test is still set.
    ''' </summary>
    Private Shared Sub SelectFreshDatabase()
        TestDatabase.SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        modMain.MainForm = Nothing
    End Sub

    ''' <summary>
    ''' Searches every nested control, not just the form's direct children. Single throws if the
    ''' name is missing or matches more than one control, whatever their types. The cast then throws
    ''' if the one match is not a T, so a wrong name or type fails at the lookup rather than later.
    ''' </summary>
    Private Shared Function Control(Of T As Control)(form As Form, name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Fills a new receipt with one item charging the fee, and the payments.</summary>
    Friend Shared Function NewReceipt(customerId As Integer, fee As Decimal, ParamArray payments As Object()()) As BrateNo.frmReceipt
        ' The form is shown first, so the field and tables filled below belong to a form that has
        ' already loaded.
        Dim form As New BrateNo.frmReceipt
        form.Show()
        ' ciCustomer is what the payment dialog hands the receipt.
        Dim customerField = GetType(BrateNo.frmReceipt).GetField("ciCustomer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' ciCustomer is private, so it is set by reflection with the NonPublic and Instance flags.
        ' If the field is renamed, GetField returns Nothing and SetValue throws a
        ' NullReferenceException here.
        customerField.SetValue(form, New BrateNo.EnumsAndStructs.CustomerInfo With {.CustomerID = customerId, .Name = "SMITH JOHN"})
        ' The row's values go in by column position, so adding or reordering columns in dtEntries
        ' shifts them. Tests that call this helper first insert instrument 5 as Warranty Deed. The
        ' fee, the last value, is the entry's charge.
        form.dtEntries.Rows.Add(1, DBNull.Value, 0, 5, 3, "Warranty Deed", fee)
        For Each payment In payments
            ' Each payment is one row matched to dtPayments' columns by position, as type, amount
            ' and reference, e.g. {"Cash", 25D, ""}. With no payments, dtPayments stays empty, and
            ' the debit-customer tests use that to let the prepaid balance pay the charge.
            form.dtPayments.Rows.Add(payment)
        Next
        ' The receipt is returned unsaved and still open. The caller clicks btnSave and asserts on
        ' the outcome.
        Return form
    End Function

    ''' <summary>Answers the next input boxes of the title with the texts given, in turn.</summary>
    Friend Shared Sub AnswerInputBox(title As String, ParamArray answers As String())
        ' Answers are used in the order given, one for each box that appears with the title. E.g.
        ' "120000" then "5" answer the amount and then the pages.
        Dim left As New Queue(Of String)(answers)
        ' Input boxes block the caller until they close, so answers cannot be typed after the
        ' click that opens them. This Windows Forms timer ticks on the UI thread while the box's
        ' own message loop runs, and the caller starts it before that click.
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick, Sub()
                                    ' A box is matched by its title, by being visible and by
                                    ' holding a TextBox. Other windows with the same title but no
                                    ' text box are passed over, and a tick that finds no box just
                                    ' waits for the next tick.
                                    Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = title AndAlso f.Controls.OfType(Of TextBox)().Any())
                                    If box Is Nothing Then Return
                                    ' Dequeue would throw on an empty queue, but the timer is
                                    ' stopped as soon as the last answer is taken, so no later
                                    ' tick reaches this line.
                                    box.Controls.OfType(Of TextBox)().Single().Text = left.Dequeue()
                                    ' The timer is stopped before OK is clicked, so it is already
                                    ' off whatever the click goes on to do. Any further box with
                                    ' this title is then left for the caller to answer.
                                    If left.Count = 0 Then answer.Stop()
                                    ' The OK button is found by its text. Single throws if the box
                                    ' has no button with that text, or more than one.
                                    box.Controls.OfType(Of Button)().Single(Function(b) b.Text = "OK").PerformClick()
                                End Sub
        ' The caller must start this before the click that opens the first box, and must give
        ' exactly as many answers as boxes appear.
        answer.Start()
    End Sub

    ''' <summary>Takes payments in the receipt's payment dialog: the return-to picked from its list, each (type, amount, reference), then OK.</summary>
    Private Shared Sub Pay(form As BrateNo.frmReceipt, customer As String, returnTo As String, ParamArray payments As String()())
        ' The actions are registered before the Payments click at the end of this method, which
        ' opens the dialog, so they run on that dialog once it is shown.
        SetupTests.WhenShown(Of BrateNo.frmReceiptPayment)(
            Sub(payment)
                ' Nothing leaves the name as the dialog fills it. The ReceivedFrom test relies on
                ' this to show that a name typed on the receipt is kept.
                If customer IsNot Nothing Then Control(Of ComboBox)(payment, "cboName").Text = customer
                Dim returnNames = Control(Of ComboBox)(payment, "ReturnNameComboBox")
                ' FindStringExact returns -1 when no item matches, and setting SelectedIndex to -1
                ' clears the selection instead of throwing. A misspelled return-to therefore shows
                ' up only in the later assertions.
                If returnTo IsNot Nothing Then returnNames.SelectedIndex = returnNames.FindStringExact(returnTo)
                Dim paymentType = Control(Of ComboBox)(payment, "cboPaymentType")
                For Each paid In payments
                    ' Each payment is (type, amount, reference). The type is picked first so that
                    ' the amount and reference go in under it.
                    paymentType.SelectedIndex = paymentType.FindStringExact(paid(0))
                    Control(Of TextBox)(payment, "txtAmount").Text = paid(1)
                    Control(Of TextBox)(payment, "txtReference").Text = paid(2)
                    ' Each payment is added to the dialog's list separately. With no payments,
                    ' only OK is clicked, which the reopened-receipt test uses to accept the
                    ' return-to that is already set.
                    Control(Of Button)(payment, "btnAdd").PerformClick()
                Next
                Control(Of Button)(payment, "btnOK").PerformClick()
            End Sub)
        ' This click opens the payment dialog, and the callback registered above fills it in and
        ' closes it with OK.
        Control(Of Button)(form, "btnPayments").PerformClick()
    End Sub

    ''' <summary>Adds the instrument by the Add button beside the instrument list.</summary>
    Private Shared Sub AddInstrument(form As BrateNo.frmReceipt, instrument As String)
        ' The name must match an instrument row exactly, or SelectedIndex becomes -1. If the
        ' instrument's fee structure has inputs, the Add click asks for them in "Edit Charge"
        ' boxes, so AnswerInputBox must be started before calling this.
        Dim instruments = Control(Of ComboBox)(form, "cboInstrumentType")
        instruments.SelectedIndex = instruments.FindStringExact(instrument)
        Control(Of Button)(form, "btnAddInstrument").PerformClick()
    End Sub

    ''' <summary>A deed of two flat fees (two accounts) and a mortgage charged by its pages; cash and checks.</summary>
    Private Shared ReadOnly FeeSetup As String() = {
        "INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Warranty Deed')",
        "INSERT INTO Instruments (InstrumentID, Name) VALUES (6, 'Mortgage')",
        "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (3, 'Deeds', 1)",
        "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (7, 3, 6, 'Recording', '15', 1)",
        "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (8, 3, 7, 'Surcharge', '2.5', 1)",
        "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (4, 'Mortgages', 1)",
        "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (9, 4, 6, 'Recording', '10 + 2 * [pages]', 1)",
        "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 3, 5)",
        "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 4, 6)",
        "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 0, 1, 1, 1)",
        "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (2, 'Check', 'Check No', 0, 1, 0, 0, 0, 0)"}

    ''' <summary>A mortgage charged on its mortgage amount (the registration fee) and its pages, inputs of the types its document takes.</summary>
    Friend Shared ReadOnly MortgageFees As String() = {
        "INSERT INTO Instruments (InstrumentID, Name, MortgageRegistration) VALUES (6, 'Mortgage', 1)",
        "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (4, 'Mortgages', 1)",
        "INSERT INTO FeeInputs (FeeInputID, Name, Code, Type, InternalType, SortOrder) VALUES (2, 'Mortgage Amount', '[mtg]', 'n', 'mtgamount', 0)",
        "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active, LabelCode) VALUES (10, 4, 6, 'Recording', '10 + 2 * [pages]', 1, 'REC'), (11, 4, 6, 'Registration', '[mtg] * 0.002', 1, 'MRF'), (12, 4, 7, 'Heritage Trust', '[pages]', 1, 'HTF')",
        "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 4, 6)"}

    ''' <summary>Receipts a mortgage of 120,000 and 5 pages (and the further inputs given) in the receipt window, its $265 paid in cash.</summary>
    Friend Shared Sub ReceiptMortgage(form As BrateNo.frmReceipt, ParamArray moreInputs As String())
        ' The two answers are the mortgage amount and then the pages, followed by any further
        ' inputs. The charges are Recording 10 + 2 * 5 = 20, Registration 120000 * 0.002 = 240 and
        ' Heritage Trust 5, which makes 265.
        AnswerInputBox("Edit Charge", {"120000", "5"}.Concat(moreInputs).ToArray())
        ' Adding the mortgage is what opens the "Edit Charge" boxes answered above.
        AddInstrument(form, "Mortgage")
        ' Cash of 265 matches the charges, so the proof is zero and the save goes through.
        form.dtPayments.Rows.Add("Cash", 265D, "")
        Control(Of Button)(form, "btnSave").PerformClick()
    End Sub

    ''' <summary>
    ''' Receipts a mortgage through the receipt window, then checks the numbered document, its
    ''' inputs, the workflow step, document search, the document's Fees tab and the label fields.
    ''' </summary>
    <Fact>
    Public Sub AMortgageReceiptedInTheReceiptWindowIsItsNumberedDocumentWithTheAmountAndPagesTyped()
        ' Logs in to a newly created database.
        DocumentFormTests.LogInTo(TestDatabase.Create())
        ' Adds the mortgage fee structure and its inputs.
        TestDatabase.Execute(MortgageFees)
        ' The book, page and parcel the fee structure also asks for.
        TestDatabase.Execute("INSERT INTO FeeInputs (FeeInputID, Name, Code, Type, InternalType, SortOrder) VALUES (4, 'Book', '[book]', 'n', 'book', 3), (5, 'Page', '[page]', 'n', 'page', 4), (6, 'Parcel', '[apn]', 'n', 'a_num', 5)",
                             "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (13, 4, 6, 'Indexing', '0 * [book] * [page] * [apn]', 1)")
        ' Only the receipt window is shown, with no main window.
        Dim form As New BrateNo.frmReceipt
        form.Show()
        ' "12", "34" and "567" answer Book, Page and Parcel, whose sort orders of 3, 4 and 5 put
        ' them after the amount and pages. Indexing multiplies by 0, so it charges nothing, but
        ' its formula still makes the window ask for these inputs.
        ReceiptMortgage(form, "12", "34", "567")
        Dim receiptId = TestDatabase.Scalar("SELECT ReceiptID FROM Receipts")
        ' The document is numbered as the year, a dash and a six-digit count, here the first. The
        ' SQLite || operator joins the number, mortgage amount, pages and receipt into one string
        ' to compare.
        Assert.Equal(Today.Year & "-000001 120000 5 " & receiptId, TestDatabase.Scalar("SELECT DocNumber || ' ' || MortgageAmount || ' ' || Pages || ' ' || ReceiptID FROM Documents"))
        ' Both DocInstruments and AssessorNumbers have a single row, so their cross join gives one
        ' row: the book, page, parcel and the receipt the document came from.
        Assert.Equal("12 34 567 1", TestDatabase.Scalar("SELECT Book || ' ' || Page || ' ' || AssessorNumber || ' ' || FromReceipt FROM DocInstruments, AssessorNumbers"))
        ' Its workflow's Created step is done.
        Assert.Equal("Created", TestDatabase.Scalar("SELECT group_concat(Title) FROM EventLog WHERE ItemID = 1 AND Title = 'Created'"))
        ' The item, its charges and the cash paid for them carry the document.
        Assert.Equal("1", TestDatabase.Scalar("SELECT group_concat(DISTINCT d) FROM (SELECT DocID AS d FROM ReceiptItems UNION ALL SELECT DocumentID FROM Transactions)"))
        ' File > Search Documents lists it, its parcel read with it.
        Using search As New BrateNo.frmDocSearch
            ' The search form must be shown before SearchButton is clicked. With no criteria set,
            ' the search is expected to find only this document.
            search.Show()
            OptionsTests.Find(Of Button)(search, "SearchButton").PerformClick()
            Assert.Equal({Today.Year & "-000001"}, OptionsTests.Find(Of BrateNo.Controls.GridSearchControls.DocumentSearchControl)(search, "DocumentSearch1").Results.Select(Function(r) r.DocNumber))
        End Using
        ' The document window's Fees tab lists its charges, their total and what was paid.
        Using document As New BrateNo.frmDocument
            ' The document is opened before Show, so the form displays document 1 once it loads.
            document.OpenDoc(1)
            document.Show()
            Dim fees = DocumentFormTests.Field(Of ListView)(document, "lvwFees").Items.Cast(Of ListViewItem)
            ' CDbl reads each amount regardless of its currency format. The values are the ones
            ' traced above: 20, 240, 5, and 0 for Indexing.
            Assert.Equal({"Recording 20", "Registration 240", "Heritage Trust 5", "Indexing 0"}, fees.Select(Function(i) i.Text & " " & CDbl(i.SubItems(1).Text)))
            ' Total fees and amount paid are both 265, the charges and the cash paid for them.
            Assert.Equal(Format(265D, "Currency") & " " & Format(265D, "Currency"), DocumentFormTests.Field(Of Label)(document, "lblTotalFees").Text & " " & DocumentFormTests.Field(Of Label)(document, "lblAmountPaid").Text)
        End Using
        ' Its label's fees read as charged.
        Dim label As New BrateNo.LabelDefinition
        ' Loads the label fields for document 1.
        label.LoadFields(1)
        ' _fields is private, so it is read by reflection as a VB Collection of name and value
        ' pairs.
        Dim fields = CType(GetType(BrateNo.LabelDefinition).GetField("_fields", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(label), Collection)
        ' The label's fee field shows the 265 charged, with two decimals and no currency sign.
        Assert.Equal("265.00", fields.Cast(Of BrateNo.NameValuePair).Single(Function(f) f.Name = "[DocFees]").Value)
    End Sub

    ''' <summary>
    ''' Saves a mortgage receipt, reopens it, edits the mortgage amount and saves again. The same
    ''' document must take the new amount.
    ''' </summary>
    <Fact>
    Public Sub AReopenedReceiptHoldsItsEntrysInputsAndSavedAgainKeepsItsDocumentWhichTakesTheEditedAmount()
        ' Uses a fresh database with the mortgage fees below.
        SelectFreshDatabase()
        TestDatabase.Execute(MortgageFees)
        Dim form As New BrateNo.frmReceipt
        form.Show()
        ' Saves the 120000, 5-page mortgage with $265 in cash.
        ReceiptMortgage(form)

        ' The saved receipt is loaded into a new window before it is shown.
        Dim opened As New BrateNo.frmReceipt
        opened.OpenReceipt(CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts")))
        ' A reopened receipt is shown before its inputs are checked.
        opened.Show()
        ' The entry's inputs (entry, internal type, value, fee input), which its charge editor offers.
        Assert.Equal({"1 mtgamount 120000 2", "1 pages 5 1"}, opened.dtInputs.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
        ' The reopened receipt is unlocked before its charge can be edited.
        BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(opened, "tbbUnlock").PerformClick()
        ' The mortgage amount changed in the charge editor, its $10 more paid in cash.
        AnswerInputBox("Edit Charge", "125000", "5")
        ' The editor works on the only entry. Its new charges are 20 + 125000 * 0.002 = 250 + 5 =
        ' 275, which is 10 more than the 265 already paid.
        Control(Of Button)(opened, "btnEditCharge").PerformClick()
        ' The extra $10 in cash brings the payments back to the charges.
        opened.dtPayments.Rows.Add("Cash", 10D, "")
        ' Saving again updates the existing receipt.
        Control(Of Button)(opened, "btnSave").PerformClick()
        ' Both stored inputs stay on document 1, and the amount input (2) now holds 125000.
        Assert.Equal("1:2=125000 1:1=5", TestDatabase.Scalar("SELECT group_concat(DocID || ':' || FeeInputID || '=' || Value, ' ') FROM ReceiptInputs INNER JOIN ReceiptItems ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID"))
        ' The document count stays at one, so saving again updated the document rather than adding
        ' a second one.
        Assert.Equal("1 125000", TestDatabase.Scalar("SELECT COUNT(*) || ' ' || MAX(MortgageAmount) FROM Documents"))
    End Sub

    ''' <summary>
    ''' Takes a receipt from the main window's menu through a refused save, a successful save, the
    ''' receipts grid, print preview, void and the audit log.
    ''' </summary>
    <Fact>
    Public Sub ReceiptMadeInTheReceiptWindowIsSavedListedReopenedPreviewedAndVoided()
        ' Opens the main window, which is disposed at the end of the Using block.
        Using main = ReportWindowsTests.OpenMain()
            TestDatabase.Execute(FeeSetup)
            ' One drawer is named for this machine and one for another workstation, so that the
            ' drawer list can be shown to hold only this workstation's drawers.
            TestDatabase.Execute("INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (1, 'Front Counter', '" & Environment.MachineName & "', 1)",
                    "INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (2, 'Vault', 'OTHER-PC', 1)")
            ' The first receipt saved takes number 1001.
            modMain.AppOptions.SetOption("next_receipt_number", "1001")
            SetupTests.MenuItem(main, "New Receipt").PerformClick()
            ' The menu opens the receipt as an MDI child of the main window.
            Dim form = main.MdiChildren.OfType(Of BrateNo.frmReceipt)().Single()
            Dim drawers = Control(Of ComboBox)(form, "cboCashDrawers")
            ' Only the drawer whose workstation is this machine's name is offered.
            Assert.Equal({"Front Counter"}, drawers.Items.Cast(Of Object).Select(Function(d) drawers.GetItemText(d)))

            ' The deed's two fees, and the mortgage's for the 3 pages asked for.
            AddInstrument(form, "Warranty Deed")
            ' Answers the mortgage's pages with 3, before the Add click that asks for them.
            AnswerInputBox("Edit Charge", "3")
            AddInstrument(form, "Mortgage")
            ' The deed's 15 + 2.5 = 17.5 plus the mortgage's 10 + 2 * 3 = 16 gives 33.5.
            Assert.Equal(Format(33.5D, "Currency"), Control(Of Label)(form, "lblReceiptTotal").Text)

            ' Only 20 of the 33.5 is paid in cash. The name is set and no return-to is picked.
            Pay(form, "DOE JANE", Nothing, {"Cash", "20", ""})
            ' Answers the warning that the save is about to raise.
            DocumentFormTests.AnswerMessageBox("OK")
            Control(Of Button)(form, "btnSave").PerformClick()
            Assert.False(form.IsDisposed)
            ' The refused save leaves the form open and writes no receipt.
            Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Receipts")))

            ' A check of 13.50 brings the payments to 20 + 13.50 = 33.5, so the proof is zero. Pay
            ' leaves the name as it is.
            Pay(form, Nothing, Nothing, {"Check", "13.50", "1234"})
            Control(Of Button)(form, "btnSave").PerformClick()
            ' A successful save closes the receipt window.
            Assert.True(form.IsDisposed)

            Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE ReceiptNumber = '1001'"))
            ' The receipt takes this workstation's drawer, 1.
            Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT CashDrawerID FROM Receipts WHERE ReceiptID = " & receiptId)))
            ' Charges are stored as negative amounts, one per fee item, each with its own account:
            ' 15 and 2.5 for the deed, and 10 + 2 * 3 = 16 for the mortgage.
            Assert.Equal("7:6:-15,8:7:-2.5,9:6:-16", TestDatabase.Scalar("SELECT group_concat(FeeItemID || ':' || AccountID || ':' || Amount) FROM (SELECT * FROM Transactions WHERE PaymentType = 'Charge' AND ReceiptID = " & receiptId & " ORDER BY FeeItemID)"))
            ' The cash and the check add up to the 33.5 charged.
            Assert.Equal(33.5D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType <> 'Charge' AND ReceiptID = " & receiptId)))

            ' ReceiptsGrid sits on the main window's start page.
            Dim grid = CType(main.fStart.Controls.Find("ReceiptsGrid", True).Single(), DataGridView)
            Assert.Equal("1001", grid.Rows(0).Cells("Receipt #").Value.ToString())
            ' OnCellDoubleClick is protected, so it is invoked by reflection to act as a
            ' double-click on the first row. This opens the receipt in a new MDI child.
            grid.GetType().GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, 0)})
            Dim opened = main.MdiChildren.OfType(Of BrateNo.frmReceipt)().Single()
            ' The reopened receipt shows the 33.5 paid.
            Assert.Equal(Format(33.5D, "Currency"), Control(Of Label)(opened, "lblPaymentTotal").Text)

            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(opened, "tbbPrint").PerformClick()
            ' The preview's text includes the mortgage's 3 pages.
            Assert.Contains("3 pages", ReportWindowsTests.PreviewTexts(main, "Receipt 1001"))

            ' Answers the void reason before the click that asks for it.
            AnswerInputBox("Void Receipt", "Entered twice")
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(opened, "tbbVoidReceipt").PerformClick()
            Assert.True(CBool(TestDatabase.Scalar("SELECT Void FROM Receipts WHERE ReceiptID = " & receiptId)))
            ' The open receipt shows it is void without being reopened.
            Assert.True(Control(Of Label)(opened, "lblVoid").Visible)
            ' The Receipt Audit Log's query lists the void.
            Dim logged = New BrateNo.frmReceiptAuditReport().GetReportData().Tables("EventLogs").Rows.Cast(Of System.Data.DataRow)()
            ' The audit log's data holds one event: the void of receipt 1001.
            Assert.Equal({"1001 Receipt Voided"}, logged.Select(Function(r) r("ReceiptNumber") & " " & r("Title")))
            ' MainForm is cleared before the main window is disposed, so later tests do not find
            ' it set.
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A name typed in Received From is saved when the payment dialog's name is left as the dialog
    ''' fills it.
    ''' </summary>
    <Fact>
    Public Sub ReceivedFromTypedIsKeptWhenThePaymentDialogIsLeftWithoutAName()
        SelectFreshDatabase()
        TestDatabase.Execute(FeeSetup)
        Dim form As New BrateNo.frmReceipt
        form.Show()
        ' Types the name in Received From before the dialog is opened.
        Control(Of TextBox)(form, "txtReceivedFrom").Text = "Carol White"
        AddInstrument(form, "Warranty Deed")
        ' 17.50 pays the deed's 15 + 2.5 in full, so the save succeeds.
        Pay(form, Nothing, Nothing, {"Cash", "17.50", ""})
        Control(Of Button)(form, "btnSave").PerformClick()
        Assert.Equal("Carol White", TestDatabase.Scalar("SELECT CustomerName FROM Receipts"))
    End Sub

    ''' <summary>
    ''' A return-to picked in the payment dialog is stored on the receipt and on its document, and
    ''' is still there after the receipt is reopened and paid again.
    ''' </summary>
    <Fact>
    Public Sub AReturnToPickedInThePaymentDialogIsTheReceiptsAndItsDocumentsAndStaysWhenTheReceiptIsPaidAgain()
        Using main = ReportWindowsTests.OpenMain()
            TestDatabase.Execute(FeeSetup)
            ' Two customers with addresses: one pays, and the other is picked as the return-to.
            TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, Address1, City, State, Zip, Active, Credit, Debit) VALUES (9, 'Acme Title Co', '5 Oak Ave', 'Springfield', 'KS', '67001', 1, 0, 0), (10, 'Baker Law Office', '12 Elm St', 'Topeka', 'KS', '66601', 1, 0, 0)")
            SetupTests.MenuItem(main, "New Receipt").PerformClick()
            Dim form = main.MdiChildren.OfType(Of BrateNo.frmReceipt)().Single()
            AddInstrument(form, "Warranty Deed")
            ' The paying customer and the return-to differ, so the stored return-to can be told
            ' apart from the payer.
            Pay(form, "Acme Title Co", "Baker Law Office", {"Cash", "17.50", ""})
            ' The receipt's label shows the return-to as name, street, and then "city, state zip"
            ' on three lines.
            Assert.Equal("Baker Law Office" & vbCrLf & "12 Elm St" & vbCrLf & "Topeka, KS 66601", Control(Of Label)(form, "lblReturnTo").Text)
            Control(Of Button)(form, "btnSave").PerformClick()

            ' Reopened, its payment dialog offers the return-to, and OK keeps it.
            Dim opened As New BrateNo.frmReceipt
            ' Reopens the saved receipt.
            opened.OpenReceipt(CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts")))
            opened.Show()
            ' The reopened receipt is unlocked before the dialog can be used.
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(opened, "tbbUnlock").PerformClick()
            ' No name, no return-to and no payments: the dialog is just closed with OK, which must
            ' keep the return-to it already shows.
            Pay(opened, Nothing, Nothing)
            Control(Of Button)(opened, "btnSave").PerformClick()
            modMain.MainForm = Nothing
        End Using
        ' The receipt stores the return-to name in ReturnName.
        Assert.Equal("Baker Law Office|12 Elm St|Topeka|KS|66601", TestDatabase.Scalar("SELECT ReturnName || '|' || ReturnAdd1 || '|' || ReturnCity || '|' || ReturnState || '|' || ReturnZip FROM Receipts"))
        ' The document stores it in ReturnTo, with the same address columns as the receipt.
        Assert.Equal("Baker Law Office|12 Elm St|Topeka|KS|66601", TestDatabase.Scalar("SELECT ReturnTo || '|' || ReturnAdd1 || '|' || ReturnCity || '|' || ReturnState || '|' || ReturnZip FROM Documents"))
    End Sub

    ''' <summary>
    ''' Moves, clones, edits and deletes charges, then checks that the save keeps the grid's order
    ''' and splits a typed charge over its fee items.
    ''' </summary>
    <Fact>
    Public Sub ChargesMoveCloneAndEditAsTheirButtonsSayAndSaveInTheOrderShown()
        SelectFreshDatabase()
        TestDatabase.Execute(FeeSetup)
        modMain.AppOptions.SetOption("next_receipt_number", "1001")
        Dim form As New BrateNo.frmReceipt
        form.Show()
        ' gvEntries is read through a helper that fetches a member of the form, and its focused
        ' row is which entry the buttons act on.
        Dim view = BatchScanTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(form, "gvEntries")
        ' Lists each entry as its description and charge with two decimals, in table order, e.g.
        ' "Warranty Deed 17.50".
        Dim shown = Function() String.Join(", ", form.dtEntries.Rows.Cast(Of DataRow).Select(Function(r) r("Description") & " " & CDec(r("ChargeTotal")).ToString("0.00")))
        Dim click = Sub(button As String) Control(Of Button)(form, button).PerformClick()

        AddInstrument(form, "Warranty Deed")
        ' Answers the mortgage's single pages input with 1, giving 10 + 2 * 1 = 12.
        AnswerInputBox("Edit Charge", "1")
        AddInstrument(form, "Mortgage")
        ' The deed's flat fees total 15 + 2.5 = 17.50.
        Assert.Equal("Warranty Deed 17.50, Mortgage 12.00", shown())

        ' Up from the bottom, not past the top, and back down.
        click("btnMoveUp")
        ' The mortgage was focused as the last entry added. Moving it up puts it first, and the
        ' focus follows it to row 0.
        Assert.Equal("Mortgage 12.00, Warranty Deed 17.50", shown())
        Assert.Equal(0, view.FocusedRowHandle)
        ' At the top, Move Up changes nothing.
        click("btnMoveUp")
        Assert.Equal("Mortgage 12.00, Warranty Deed 17.50", shown())
        ' Move Down puts the mortgage back second, and the focus follows it to row 1.
        click("btnMoveDown")
        Assert.Equal("Warranty Deed 17.50, Mortgage 12.00", shown())

        ' The mortgage's pages asked again (its last answer offered); the deed has no inputs, its charge is typed.
        AnswerInputBox("Edit Charge", "4")
        ' Edits the focused mortgage: 4 pages give 10 + 2 * 4 = 18.
        click("btnEditCharge")
        view.FocusedRowHandle = 0
        ' The deed has no inputs, so its box takes the charge itself, typed as 20.
        AnswerInputBox("Edit Charge", "20")
        click("btnEditCharge")
        ' Both charges take their new amounts in place, without changing the order.
        Assert.Equal("Warranty Deed 20.00, Mortgage 18.00", shown())

        view.FocusedRowHandle = 1
        ' Two copies of the focused mortgage are made, and they are added after the last entry.
        Control(Of TextBox)(form, "txtClone").Text = "2"
        click("btnClone")
        Assert.Equal("Warranty Deed 20.00, Mortgage 18.00, Mortgage 18.00, Mortgage 18.00", shown())
        ' 20 + 18 * 3 = 74.
        Assert.Equal(Format(74D, "Currency"), Control(Of Label)(form, "lblReceiptTotal").Text)

        ' A deleted copy takes its charges with it: the copy made again in its place charges once.
        view.FocusedRowHandle = 3
        ' Deletes the last copy, at row 3.
        click("btnDeleteCharge")
        view.FocusedRowHandle = 1
        Control(Of TextBox)(form, "txtClone").Text = "1"
        ' A single copy in its place brings the list back to four entries, with no charge of the
        ' deleted copy left over.
        click("btnClone")
        Assert.Equal("Warranty Deed 20.00, Mortgage 18.00, Mortgage 18.00, Mortgage 18.00", shown())

        ' Cash of 74 matches the charges.
        form.dtPayments.Rows.Add("Cash", 74D, "")
        click("btnSave")
        ' The items are saved in the order shown. Below this, the deed's 20 is split as 20 * 15 /
        ' 17.5 = 17.14 and 20 * 2.5 / 17.5 = 2.86, while each mortgage entry charges its own 18.
        Assert.Equal("Warranty Deed:20,Mortgage:18,Mortgage:18,Mortgage:18", TestDatabase.Scalar("SELECT group_concat(Description || ':' || ChargeTotal) FROM (SELECT * FROM ReceiptItems ORDER BY SortOrder)"))
        ' The copies charge the mortgage's fee item as the first does; the deed's typed charge is shared by its fee items as 15 and 2.50 are.
        Assert.Equal("7:6:-17.14,8:7:-2.86,9:6:-18,9:6:-18,9:6:-18", TestDatabase.Scalar("SELECT group_concat(IFNULL(FeeItemID, '-') || ':' || AccountID || ':' || Amount) FROM (SELECT * FROM Transactions WHERE PaymentType = 'Charge' ORDER BY TransactionID)"))
    End Sub

    ''' <summary>
    ''' Saves a receipt with one charge and one payment, then reopens it and checks its totals.
    ''' </summary>
    <Fact>
    Public Sub SavedReceiptKeepsItsFeeAndPaymentAndOpensWithTheirTotals()
        SelectFreshDatabase()
        ' Only the instrument is needed, since NewReceipt writes the entry and its fee directly.
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Warranty Deed')")
        modMain.AppOptions.SetOption("next_receipt_number", "1001")

        ' Customer 0, a fee of 25, and 25 paid in cash.
        Dim form = NewReceipt(0, 25D, New Object() {"Cash", 25D, ""})
        Control(Of Button)(form, "btnSave").PerformClick()
        ' A receipt that balances closes its window on save.
        Assert.True(form.IsDisposed)

        Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE ReceiptNumber = '1001'"))
        ' The next receipt number goes up by one after the save.
        Assert.Equal("1002", modMain.AppOptions.GetOption("next_receipt_number"))
        ' The charge is stored as a negative amount, -25.
        Assert.Equal(-25D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'Charge' AND ReceiptID = " & receiptId)))
        Assert.Equal(25D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'Cash' AND ReceiptID = " & receiptId)))
        ' The item's ChargeTotal is stored positive.
        Assert.Equal(25D, CDec(TestDatabase.Scalar("SELECT ChargeTotal FROM ReceiptItems WHERE ReceiptID = " & receiptId)))

        Dim opened As New BrateNo.frmReceipt
        opened.OpenReceipt(receiptId)
        opened.Show()
        ' The reopened receipt shows its number and the name set by NewReceipt.
        Assert.Equal("1001", Control(Of TextBox)(opened, "txtReceiptNumber").Text)
        Assert.Equal("SMITH JOHN", Control(Of TextBox)(opened, "txtReceivedFrom").Text)
        Assert.Equal(Format(25D, "Currency"), Control(Of Label)(opened, "lblReceiptTotal").Text)
        Assert.Equal(Format(25D, "Currency"), Control(Of Label)(opened, "lblPaymentTotal").Text)
        ' The proof is the charges less the payments: 25 - 25 = 0.
        Assert.Equal(Format(0D, "Currency"), Control(Of Label)(opened, "lblProof").Text)
        opened.Close()
    End Sub

    ''' <summary>
    ''' The View Transactions window shows a saved receipt's details, its items and its
    ''' transactions.
    ''' </summary>
    <Fact>
    Public Sub ViewTransactionsShowsTheSavedReceiptsDetailsItemsAndTransactions()
        SelectFreshDatabase()
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Warranty Deed')")
        modMain.AppOptions.SetOption("next_receipt_number", "1001")
        ' Saves a balanced receipt numbered 1001.
        Control(Of Button)(NewReceipt(0, 25D, New Object() {"Cash", 25D, ""}), "btnSave").PerformClick()

        Dim opened As New BrateNo.frmReceipt
        opened.OpenReceipt(CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts")))
        opened.Show()
        ' The toolbar button opens the transactions window as a separate form.
        BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(opened, "BarButtonItemViewTransactions").PerformClick()
        Dim details = Application.OpenForms.OfType(Of BrateNo.Forms.Support.ReceiptTransactionsForm)().Single()
        ' Waits until the window's title ends in the receipt number, before the grids are read.
        RegistrationsTests.WaitFor(Function() details.Text.EndsWith("1001"))
        ' What the three grids show.
        Dim shown = Function(grid As String) details.Controls.Find("GridControl" & grid, True).Single().Controls.OfType(Of DataGridView)().Single().Rows.Cast(Of DataGridViewRow)()
        ' The details grid has one row, holding the customer's name.
        Assert.Equal("SMITH JOHN", shown("ReceiptDetails").Single().Cells("colCustomerName").Value)
        ' The items grid has one row, the deed.
        Assert.Equal("Warranty Deed", shown("ReceiptItems").Single().Cells("colInstrumentName").Value)
        ' The charge and the cash paid.
        Assert.Equal({-25D, 25D}, shown("Transactions").Select(Function(r) CDec(r.Cells("colAmount").Value)))
        details.Close()
        opened.Close()
    End Sub

    ''' <summary>
    ''' Payments taken in the payment dialog are saved, and the overpayment is saved as change given
    ''' back.
    ''' </summary>
    <Fact>
    Public Sub PaymentsTakenInThePaymentDialogAreSavedWithTheChangeGivenBack()
        SelectFreshDatabase()
        ' Cash is the non-charge default and the default refund type. Check needs a reference
        ' labelled "Check No".
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Warranty Deed')",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 0, 1, 1, 1)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (2, 'Check', 'Check No', 0, 1, 0, 0, 0, 0)")
        modMain.AppOptions.SetOption("next_receipt_number", "1001")
        ' The receipt has a fee of 25 and no payments.
        Dim form = NewReceipt(0, 25D)

        ' The receipt's Payments button opens this dialog over the receipt.
        Dim payment As New BrateNo.frmReceiptPayment With {.ReceiptTotal = form.ReceiptTotal()}
        ' The dialog is shown with the receipt as its owner.
        payment.Show(form)
        ' The dialog shows the receipt's 25 in charges.
        Assert.Equal(Format(25D, "Currency"), Control(Of Control)(payment, "lblCharges").Text)
        Control(Of ComboBox)(payment, "cboName").Text = "DOE JANE"
        Dim paymentType = Control(Of ComboBox)(payment, "cboPaymentType")
        ' For a customer with no charge account (0), the dialog starts on the non-charge default,
        ' Cash.
        Assert.Equal("Cash", paymentType.Text)
        paymentType.SelectedIndex = paymentType.FindStringExact("Check")
        ' The reference label becomes the picked type's reference text with a colon added.
        Assert.Equal("Check No:", Control(Of Control)(payment, "lblReference").Text)
        Control(Of TextBox)(payment, "txtAmount").Text = "10"
        Control(Of TextBox)(payment, "txtReference").Text = "1234"
        ' Adds a check of 10 with reference 1234.
        Control(Of Button)(payment, "btnAdd").PerformClick()
        paymentType.SelectedIndex = paymentType.FindStringExact("Cash")
        Control(Of TextBox)(payment, "txtAmount").Text = "20"
        ' Adds 20 in cash, so 30 is paid in all.
        Control(Of Button)(payment, "btnAdd").PerformClick()
        ' 30 paid on 25: 5 back, in the default refund type.
        Assert.Equal("5.00", Control(Of TextBox)(payment, "txtChangeDue").Text)
        ' The change is given back in the default refund type, Cash.
        Assert.Equal("Cash", Control(Of ComboBox)(payment, "cboRefundType").Text)
        Control(Of Button)(payment, "btnOK").PerformClick()
        ' OK closes the dialog and hands the payments to the receipt.
        Assert.True(payment.IsDisposed)

        Control(Of Button)(form, "btnSave").PerformClick()
        Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE ReceiptNumber = '1001'"))
        ' The name typed in the dialog becomes the receipt's customer name.
        Assert.Equal("DOE JANE", TestDatabase.Scalar("SELECT CustomerName FROM Receipts WHERE ReceiptID = " & receiptId))
        ' The check is saved with its reference.
        Assert.Equal("1234", TestDatabase.Scalar("SELECT PaymentReference FROM Transactions WHERE PaymentType = 'Check' AND Amount = 10 AND ReceiptID = " & receiptId))
        ' The 20 cash paid is stored apart from the change.
        Assert.Equal(20D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'Cash' AND TransactionType <> 'Refund' AND ReceiptID = " & receiptId)))
        ' The 5 given back is a Cash transaction of type Refund with a negative amount.
        Assert.Equal(-5D, CDec(TestDatabase.Scalar("SELECT Amount FROM Transactions WHERE PaymentType = 'Cash' AND TransactionType = 'Refund' AND ReceiptID = " & receiptId)))
    End Sub

    ''' <summary>
    ''' On Account is offered only to a customer with a charge account, and that customer starts on
    ''' it.
    ''' </summary>
    <Fact>
    Public Sub PaymentDialogOffersOnAccountToChargeCustomersOnly()
        SelectFreshDatabase()
        ' Customer 9 has Debit set and customer 10 does not. On Account is the charge default, and
        ' Cash is the non-charge default.
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (9, 'TITLE CO', 'TITLE CO', 1, 0, 1)",
                "INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (10, 'DOE JANE', 'DOE JANE', 1, 0, 0)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 0, 1, 1, 1)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (3, 'On Account', '', 1, 0, 1, 0, 0, 0)")

        ' Each pair gives a customer and whether On Account should be offered to it.
        For Each customer In {New With {.Id = 9, .Charges = True}, New With {.Id = 10, .Charges = False}}
            Dim form = NewReceipt(customer.Id, 25D)
            Dim payment As New BrateNo.frmReceiptPayment With {.ReceiptTotal = form.ReceiptTotal()}
            payment.Show(form)
            Dim paymentType = Control(Of ComboBox)(payment, "cboPaymentType")
            ' FindStringExact returns -1 when On Account is not in the list.
            Assert.Equal(customer.Charges, paymentType.FindStringExact("On Account") >= 0)
            ' A charge customer starts on its account, any other in cash.
            Assert.Equal(If(customer.Charges, "On Account", "Cash"), paymentType.Text)
            payment.Close()
            ' Both windows are closed so the next pass starts with no open forms.
            form.Close()
        Next
    End Sub

    ''' <summary>
    ''' The payment dialog, shown on its own, refuses 30 on account against 25 of charges because
    ''' the proof is not zero.
    ''' </summary>
    <Fact>
    Public Sub PaymentWindowRefusesMoreOnAccountThanTheChargesAsAProofNotZero()
        SelectFreshDatabase()
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (9, 'TITLE CO', 'TITLE CO', 1, 0, 1)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (3, 'On Account', '', 1, 0, 1, 0, 0, 0)")
        ' Collects the warning texts that the helper below cancels.
        Dim warnings As New List(Of String)

        ' Shown with no owner, as the title window shows it; 30 on account of a charge customer for 25 charged.
        Using payment As New BrateNo.frmReceiptPayment With {.ReceiptTotal = 25D}, refused = DocumentFormTests.CancelWarningLists(warnings)
            ' The dialog has no owner, so no receipt is involved and the charges are only the
            ' ReceiptTotal of 25.
            payment.Show()
            Dim names = Control(Of ComboBox)(payment, "cboName")
            names.SelectedIndex = names.FindStringExact("TITLE CO")
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, which Windows
            ' Forms raises only for a user's choice. It is invoked by reflection so that the
            ' dialog reacts as if the customer had been picked by hand.
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(names, {EventArgs.Empty})
            Control(Of TextBox)(payment, "txtAmount").Text = "30"
            ' The type stays on the charge customer's default, On Account, and 30 is added against
            ' 25 of charges.
            Control(Of Button)(payment, "btnAdd").PerformClick()
            ' OK is refused, and the warning is recorded instead of shown.
            Control(Of Button)(payment, "btnOK").PerformClick()
        End Using

        ' The refusal gives the proof-not-zero warning.
        Assert.Contains("Payments should equal charges. Proof must be zero.", warnings)
    End Sub

    ''' <summary>
    ''' An adjustment saved through its form keeps its memo, its negative amount on the revenue
    ''' account and its sign when reopened. It is then voided together with each of its
    ''' transactions.
    ''' </summary>
    <Fact>
    Public Sub AdjustmentSavedThroughItsFormIsKeptAndVoidedWithItsTransactions()
        SelectFreshDatabase()
        ' The NSF type is negative and posts to account 4. Drawer 1 belongs to the workstation
        ' named REC-01.
        TestDatabase.Execute("INSERT INTO Accounts (AccountID, Name, AccountNumber, Active, SortOrder, AccountType) VALUES (4, 'Returned Checks', '100-400', 1, 1, 3)",
                "INSERT INTO ReceiptAdjustmentTypes (ReceiptAdjustmentTypeID, Name, Description, IsNegative, AffectsCash, RevenueAccountID) VALUES (2, 'NSF', 'Returned check', 1, 0, 4)",
                "INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (1, 'Front Counter', 'REC-01', 1)")
        modMain.AppOptions.SetOption("next_receipt_number", "1001")

        ' A new adjustment in drawer 1.
        Dim form As New BrateNo.Forms.ReceiptingAndPayments.AdjustmentReceiptForm(New BrateNo.Common.POCO.AdjustmentReceipt With {.CashDrawerId = 1}, True)
        form.Show()
        Dim types = Control(Of ComboBox)(form, "ComboBoxAdjustmentTypes")
        Dim waited = Stopwatch.StartNew()
        ' The type list fills after Show. Messages are pumped until it has items, for up to 20
        ' seconds, and if it never fills the SelectedValue below selects nothing.
        While types.Items.Count = 0 AndAlso waited.Elapsed.TotalSeconds < 20
            Application.DoEvents()
        End While
        ' Selects type 2 by its ID, not by its position in the list.
        types.SelectedValue = 2
        ' No option fills the date and time of a new adjustment: the clerk types them.
        Control(Of BrateNo.CustomDatePicker)(form, "DatePickerAdjustmentDate").Date = Today
        Control(Of Control)(form, "TextBoxTime").Text = "10:30 AM"
        ' The amount is typed with its minus sign.
        Control(Of Control)(form, "TextBoxAmount").Text = "-15.00"
        Control(Of Control)(form, "TextBoxNotes").Text = "Check 1234 returned"
        Control(Of Button)(form, "ButtonSaveAndClose").PerformClick()
        ' Save & Close closes the form once the adjustment is saved.
        Assert.True(form.IsDisposed)

        ' The adjustment is saved as a receipt of type Adjustment.
        Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE Type = 'Adjustment'"))
        Assert.Equal("Check 1234 returned", TestDatabase.Scalar("SELECT Memo FROM Receipts WHERE ReceiptID = " & receiptId))
        ' The -15 is posted to the type's revenue account, 4.
        Assert.Equal(-15D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE AccountID = 4 AND ReceiptID = " & receiptId)))

        ' Opened again from the receipts grid, it shows the amount with the sign it was saved with.
        Dim service As New BrateNo.Services.ReceiptService(modMain.SqlConnectionString)
        ' Loads the saved adjustment into a second form.
        Using saved As New BrateNo.Forms.ReceiptingAndPayments.AdjustmentReceiptForm(service.GetAdjustmentReceipt(receiptId), False)
            saved.Show()
            waited.Restart()
            ' Waits for the type list again, because the amount is checked only once the form has
            ' finished filling.
            While Control(Of ComboBox)(saved, "ComboBoxAdjustmentTypes").Items.Count = 0 AndAlso waited.Elapsed.TotalSeconds < 20
                Application.DoEvents()
            End While
            ' The amount still has its minus sign.
            Assert.Equal(-15D, CDec(Control(Of Control)(saved, "TextBoxAmount").Text))
        End Using

        ' The void the adjustment window makes: the receipt and each of its transactions.
        service.VoidAdjustmentAndRelatedTransactions(New BrateNo.Common.Arguments.VoidAdjustmentArgs With {
            .ReceiptId = receiptId, .UserId = modMain.CurrentUser.UserID, .VoidReason = "Entered twice", .Workstation = "REC-01",
            .TransactionIds = service.GetReceiptTransactionsInfo(receiptId).Select(Function(t) t.TransactionId).ToList()})
        ' The receipt is marked void.
        Assert.True(CBool(TestDatabase.Scalar("SELECT Void FROM Receipts WHERE ReceiptID = " & receiptId)))
        ' No transaction of the receipt is left unvoided, counting a null Void as unvoided.
        Assert.Equal(0L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Transactions WHERE (Void IS NULL OR Void = 0) AND ReceiptID = " & receiptId)))
    End Sub

    ''' <summary>
    ''' A receipt built in code saves a numbered document, with the fees its structure works out and
    ''' its return-to.
    ''' </summary>
    <Fact>
    Public Sub ReceiptBuiltInCodeSavesItsNumberedDocumentWithTheFeesItsStructureWorksOut()
        SelectFreshDatabase()
        ' The department numbers documents automatically from 41 in the format BR-[inc]. The
        ' inactive 99 fee must be left out, leaving only 10 + 2.5.
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Business Registration')",
                "UPDATE Departments SET UseAutoNumber = 1, NextAvailNumber = 41, DocNumberFormat = 'BR-[inc]' WHERE DeptID = 1",
                "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (3, 'Registration', 1)",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (7, 3, 6, 'Filing', '10 + 2.5', 1)",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (8, 3, 6, 'Old fee', '99', 0)",
                "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 3, 5)")
        ' The receipt takes number 2001.
        modMain.AppOptions.SetOption("next_receipt_number", "2001")

        ' As the document window receipts a business registration.
        Dim receipt As New BrateNo.Automation.Receipts.Receipt With {.CreationSource = "Documents", .DepartmentID = 1, .ReceiptDateTime = Now}
        receipt.Customer.Name = "ACME LLC"
        receipt.ReturnTo.Name = "ACME LLC"
        receipt.ReturnTo.City = "Fargo"
        ' The item's amount comes from the active fee item alone: 10 + 2.5 = 12.5.
        Dim item = receipt.NewItem(1, 5, 2, -1, -1)
        Assert.Equal(12.5D, item.Amount)
        ' Save reports that the receipt was created.
        Assert.Equal(BrateNo.Automation.Receipts.ReceiptStatus.ReceiptCreatedStatusEnum.Created, receipt.Save(BrateNo.Automation.Receipts.ReceiptSources.BusinessRegistrations))

        Assert.Equal("2001", receipt.ReceiptNumber)
        ' The next receipt number goes up by one after the save.
        Assert.Equal("2002", modMain.AppOptions.GetOption("next_receipt_number"))
        ' [inc] in the format is replaced by the department's next number, 41.
        Assert.Equal("BR-41", TestDatabase.Scalar("SELECT DocNumber FROM Documents WHERE DocID = " & item.Document.DocID))
        ' The receipt's return-to city is copied onto its document.
        Assert.Equal("Fargo", TestDatabase.Scalar("SELECT ReturnCity FROM Documents WHERE ReceiptID = " & receipt.ReceiptID))
        Assert.Equal(5L, CLng(TestDatabase.Scalar("SELECT InstrumentID FROM DocInstruments WHERE DocID = " & item.Document.DocID)))
        Assert.Equal(12.5D, CDec(TestDatabase.Scalar("SELECT ChargeTotal FROM ReceiptItems WHERE ReceiptID = " & receipt.ReceiptID)))
        ' The charge is stored negative against fee item 7.
        Assert.Equal(-12.5D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'Charge' AND FeeItemID = 7 AND ReceiptID = " & receipt.ReceiptID)))
        ' There is no payment, so the charge is the receipt's only transaction.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Transactions WHERE ReceiptID = " & receipt.ReceiptID)))
    End Sub

    ''' <summary>
    ''' A prepayment taken in the POA window is saved and becomes the customer's open balance.
    ''' </summary>
    <Fact>
    Public Sub PrepaymentTakenInThePOAWindowIsSavedAsTheCustomersOpenBalance()
        SelectFreshDatabase()
        ' Customer 9 has a charge account, and Cash is a default payment type.
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (9, 'TITLE CO', 'TITLE CO', 1, 0, 1)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 1, 1, 1, 1)",
                "INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (1, 'Front Counter', 'REC-01', 1)")
        ' The POA takes number 3001.
        modMain.AppOptions.SetOption("next_receipt_number", "3001")

        ' A connection description is set before the main window is created.
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Using main As New BrateNo.frmMain
            ' The main window is made the module's main form while it is open.
            modMain.MainForm = main
            main.Show()
            Dim form As New BrateNo.Forms.ReceiptingAndPayments.POAForm
            form.MdiParent = main
            ' The POA window is an MDI child of the main window.
            form.Show()
            ' Drawer 1's workstation is REC-01, which need not be this machine's name, so the
            ' drawer is set directly.
            form.ChangeCashDrawer(1)
            Dim customers = Control(Of ComboBox)(form, "cboCustomer")
            customers.SelectedIndex = customers.FindStringExact("TITLE CO")
            ' Select loads the chosen customer into the form.
            Control(Of Button)(form, "btnSelect").PerformClick()
            Dim paymentTypes = Control(Of ComboBox)(form, "cboPaymentType")
            paymentTypes.SelectedIndex = paymentTypes.FindStringExact("Cash")
            Control(Of TextBox)(form, "txtAmount").Text = "100"
            Control(Of Button)(form, "btnAdd").PerformClick()
            ' Saving closes the window.
            Control(Of Button)(form, "btnSave").PerformClick()
            Assert.True(form.IsDisposed)
            modMain.MainForm = Nothing
        End Using

        ' The POA is saved as a receipt of type POA for customer 9.
        Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE Type = 'POA' AND CustomerID = 9"))
        Assert.Equal("3001", TestDatabase.Scalar("SELECT ReceiptNumber FROM Receipts WHERE ReceiptID = " & receiptId))
        ' The 100 is stored as a POA transaction that points back to its own receipt through
        ' POAReceiptID.
        Assert.Equal(100D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE TransactionType = 'POA' AND POAReceiptID = " & receiptId)))
        Dim open = modMain.GetOpenPOAs(9, Now)
        ' The open prepayments list this one POA with its full 100 as the balance.
        Assert.Equal(100D, CDec(open.Rows.Cast(Of System.Data.DataRow).Single()("Balance")))
    End Sub

    ''' <summary>
    ''' On a new database a POA is numbered from the start, is kept in the drawer shown, and can be
    ''' refunded on account.
    ''' </summary>
    <Fact>
    Public Sub PrepaymentOnANewDatabaseIsNumberedInTheDrawerShownAndIsRefundable()
        Using main = ReportWindowsTests.OpenMain()
            ' Drawer 4 is the only drawer.
            TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (9, 'TITLE CO', 'TITLE CO', 1, 0, 1)",
                    "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 1, 1, 1, 1)",
                    "INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (4, 'Drawer 1', 'REC-01', 1)")
            ' A POA of 50, then at once a refund of 15 on the customer's account.
            For Each entry In {New With {.Menu = "New POA", .Amount = "50"}, New With {.Menu = "New Refund on Account", .Amount = "15"}}
                ' Opens a POA first and then a refund on account, each from its own menu item.
                SetupTests.MenuItem(main, entry.Menu).PerformClick()
                Dim form = main.MdiChildren.OfType(Of BrateNo.Forms.ReceiptingAndPayments.POAForm)().Single()
                Dim customers = Control(Of ComboBox)(form, "cboCustomer")
                customers.SelectedIndex = customers.FindStringExact("TITLE CO")
                Control(Of Button)(form, "btnSelect").PerformClick()
                ' The refund window shows the balance of 50 left by the POA.
                If entry.Amount = "15" Then Assert.Equal(Format(50D, "Currency"), Control(Of TextBox)(form, "txtBalance").Text)
                Control(Of ComboBox)(form, "cboPaymentType").SelectedIndex = Control(Of ComboBox)(form, "cboPaymentType").FindStringExact("Cash")
                Control(Of TextBox)(form, "txtAmount").Text = entry.Amount
                Control(Of Button)(form, "btnAdd").PerformClick()
                ' The payments grid's label shows the total added.
                Assert.Equal("Total: " & Format(CDec(entry.Amount), "Currency"), Control(Of Control)(form, "ugPayments").Controls.OfType(Of Label)().Single().Text)
                Control(Of TextBox)(form, "txtNotes").Text = "Closing out"
                Control(Of Button)(form, "btnSave").PerformClick()
                ' Saving closes each window, so the next pass finds a single POA window again.
                Assert.True(form.IsDisposed)
            Next
            ' MainForm is cleared before the main window is disposed.
            modMain.MainForm = Nothing
        End Using

        ' With no next receipt number set, the POA is numbered 1 and kept in drawer 4.
        Assert.Equal("1,4", TestDatabase.Scalar("SELECT ReceiptNumber || ',' || CashDrawerID FROM Receipts WHERE Type = 'POA'"))
        ' The refund is stored as an ROA transaction with a positive 15.
        Assert.Equal(15D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE TransactionType = 'ROA'")))
        ' 50 - 15 = 35 is left open.
        Assert.Equal(35D, CDec(modMain.GetOpenPOAs(9, Now).Rows.Cast(Of System.Data.DataRow).Single()("Balance")))
    End Sub

    ''' <summary>
    ''' A saved POA that is edited is saved with a Modified log entry and its detail rows.
    ''' </summary>
    <Fact>
    Public Sub SavedPOAEditedIsSavedWithItsModifiedLogAndDetailRows()
        Using main = ReportWindowsTests.OpenMain()
            TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (9, 'TITLE CO', 'TITLE CO', 1, 0, 1)",
                    "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 1, 1, 1, 1)",
                    "INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (4, 'Drawer 1', 'REC-01', 1)")
            SetupTests.MenuItem(main, "New POA").PerformClick()
            Dim form = main.MdiChildren.OfType(Of BrateNo.Forms.ReceiptingAndPayments.POAForm)().Single()
            Dim customers = Control(Of ComboBox)(form, "cboCustomer")
            customers.SelectedIndex = customers.FindStringExact("TITLE CO")
            Control(Of Button)(form, "btnSelect").PerformClick()
            ' Adds a cash payment of the amount given, with Cash picked first each time.
            Dim addCash = Sub(amount As String)
                              Control(Of ComboBox)(form, "cboPaymentType").SelectedIndex = Control(Of ComboBox)(form, "cboPaymentType").FindStringExact("Cash")
                              Control(Of TextBox)(form, "txtAmount").Text = amount
                              Control(Of Button)(form, "btnAdd").PerformClick()
                          End Sub
            addCash("100")
            Control(Of Button)(form, "btnSave").PerformClick()
            ' The first save stores the POA of 100.
            Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE Type = 'POA'"))

            ' Reopened, unlocked, a payment added and deleted, a word added to the notes, Save & Close.
            form = New BrateNo.Forms.ReceiptingAndPayments.POAForm With {.MdiParent = main}
            ' The saved POA is loaded before the window is shown.
            form.OpenPOA(receiptId)
            form.Show()
            ' The reopened POA is unlocked before it can be edited.
            BatchScanTests.Member(Of DevExpress.XtraBars.BarItem)(form, "tbbUnlock").PerformClick()
            addCash("10")
            Dim payments = Control(Of Infragistics.Win.UltraWinGrid.UltraGrid)(form, "ugPayments")
            ' The 10 just added is the last row. Making it active points Delete at it, which
            ' leaves the payments as they were saved.
            payments.ActiveRow = payments.Rows(payments.Rows.Count - 1)
            Control(Of Button)(form, "btnDelete").PerformClick()
            Control(Of TextBox)(form, "txtNotes").Text = "Corrected"
            Control(Of Button)(form, "btnSave").PerformClick()
            ' Saving closes the window.
            Assert.True(form.IsDisposed)
            modMain.MainForm = Nothing
        End Using

        ' The edit is logged as a Modified event.
        Dim entryId = TestDatabase.Scalar("SELECT EntryID FROM EventLog WHERE Title = 'Modified'")
        ' The notes replace the memo.
        Assert.Equal("Corrected", TestDatabase.Scalar("SELECT Memo FROM Receipts WHERE Type = 'POA'"))
        ' The Modified entry has detail rows for fields 4 and 5.
        Assert.Equal("4,5", TestDatabase.Scalar("SELECT group_concat(FieldID) FROM (SELECT FieldID FROM EventLogReceiptDetails WHERE EntryID = " & entryId & " ORDER BY FieldID)"))
        ' Nothing is left locked: the database takes a write at once.
        TestDatabase.Execute("DELETE FROM EventLog")
    End Sub

    ''' <summary>
    ''' Saving a POA again keeps the charge that it paid from an earlier prepayment, from that same
    ''' prepayment and for the same amount.
    ''' </summary>
    <Fact>
    Public Sub SavedPOAEditedKeepsTheChargeItPaidFromAnEarlierPrepayment()
        Using main = ReportWindowsTests.OpenMain()
            ' An earlier prepayment of 100, and 30 still owing on receipt 70.
            TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (9, 'TITLE CO', 'TITLE CO', 1, 0, 1)",
                    "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 1, 1, 1, 1)",
                    "INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (4, 'Drawer 1', 'REC-01', 1)",
                    "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (60, '60', 9, 'POA', 0, '2020-01-02 00:00:00')",
                    "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (60, 100, 'POA', 'Cash', 60, 0)",
                    "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (70, '70', 9, 'Receipt', 0, '2020-01-03 00:00:00')",
                    "INSERT INTO ReceiptItems (ReceiptItemID, ReceiptID, ChargeTotal) VALUES (700, 70, 30)",
                    "INSERT INTO Transactions (ReceiptID, ReceiptItemID, AccountID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (70, 700, 6, -30, 'Copies', 'Charge', 0, 0)")
            ' A POA of 10 saved (the charge is paid from the earlier prepayment), reopened, unlocked and saved again.
            SetupTests.MenuItem(main, "New POA").PerformClick()
            ' A new POA of 10 is saved, and saving it pays the 30 owing on receipt 70 from the
            ' earlier POA 60.
            Dim form = main.MdiChildren.OfType(Of BrateNo.Forms.ReceiptingAndPayments.POAForm)().Single()
            Dim customers = Control(Of ComboBox)(form, "cboCustomer")
            customers.SelectedIndex = customers.FindStringExact("TITLE CO")
            Control(Of Button)(form, "btnSelect").PerformClick()
            Control(Of ComboBox)(form, "cboPaymentType").SelectedIndex = Control(Of ComboBox)(form, "cboPaymentType").FindStringExact("Cash")
            Control(Of TextBox)(form, "txtAmount").Text = "10"
            Control(Of Button)(form, "btnAdd").PerformClick()
            Control(Of Button)(form, "btnSave").PerformClick()
            ' The new POA has the highest receipt ID of type POA.
            Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT MAX(ReceiptID) FROM Receipts WHERE Type = 'POA'"))
            form = New BrateNo.Forms.ReceiptingAndPayments.POAForm With {.MdiParent = main}
            form.OpenPOA(receiptId)
            form.Show()
            ' The reopened POA is unlocked before it is saved again.
            BatchScanTests.Member(Of DevExpress.XtraBars.BarItem)(form, "tbbUnlock").PerformClick()
            ' Saved again without changes.
            Control(Of Button)(form, "btnSave").PerformClick()
            Assert.True(form.IsDisposed)
            modMain.MainForm = Nothing
        End Using

        ' The 30 on account is still paid against item 700 once, and from POA 60. Saving again
        ' neither adds to it nor moves it to the new POA.
        Assert.Equal("30,60", TestDatabase.Scalar("SELECT SUM(Amount) || ',' || MIN(POAReceiptID) FROM Transactions WHERE PaymentType = 'On Account' AND ReceiptItemID = 700"))
    End Sub

    ''' <summary>
    ''' Fee formulas take their input values by code, and a formula that cannot be worked out
    ''' charges 0.
    ''' </summary>
    <Fact>
    Public Sub FeeFormulasTakeTheirInputValuesAndAnUnreadableFormulaChargesNothing()
        SelectFreshDatabase()
        ' PG and XPG are integer inputs. "4 *" is a formula with nothing after the operator.
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Mortgage')",
                "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (3, 'Mortgages', 1)",
                "INSERT INTO FeeInputs (FeeInputID, Name, Code, Type) VALUES (2, 'Pages', 'PG', 'i')",
                "INSERT INTO FeeInputs (FeeInputID, Name, Code, Type) VALUES (3, 'Extra pages', 'XPG', 'i')",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (7, 3, 6, 'Recording', '10 + 2 * PG + XPG', 1)",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (8, 3, 6, 'Broken', '4 *', 1)",
                "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 3, 5)")

        ' A new item of the mortgage's structure, taken straight from a receipt object.
        Dim item = New BrateNo.Automation.Receipts.Receipt().NewItem(1, 5, 4, -1, -1)
        ' The structure asks for both of its inputs, compared in sorted order.
        Assert.Equal({"PG", "XPG"}, item.FeeStructure.Inputs.Select(Function(i) i.Code).OrderBy(Function(c) c))
        item.FeeStructure.Inputs.Single(Function(i) i.Code = "PG").Value = "4"
        item.FeeStructure.Inputs.Single(Function(i) i.Code = "XPG").Value = "1"
        ' Calculate works out each fee item from the input values set above.
        item.Calculate()
        ' XPG is replaced whole, not as an X before PG.
        Assert.Equal(19D, item.FeeStructure.Items.Single(Function(f) f.Name = "Recording").Total)
        ' Recording is 10 + 2 * 4 + 1 = 19, and Broken gives 0 instead of failing.
        Assert.Equal(0D, item.FeeStructure.Items.Single(Function(f) f.Name = "Broken").Total)
        ' The item's amount is the sum of its fee items: 19 + 0.
        Assert.Equal(19D, item.Amount)
    End Sub

    ''' <summary>
    ''' A refund on account is taken from the customer's prepayments one after another.
    ''' </summary>
    <Fact>
    Public Sub RefundOnAccountIsTakenFromTheCustomersPrepaymentsInTurn()
        SelectFreshDatabase()
        ' Two prepayments, 20 in receipt 60 and 100 in receipt 61, with the same date and time,
        ' for a balance of 120.
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, SelectionName, Active, Credit, Debit) VALUES (9, 'TITLE CO', 'TITLE CO', 1, 0, 1)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 1, 1, 1, 1)",
                "INSERT INTO CashDrawers (CashDrawerID, Name, Workstation, Active) VALUES (1, 'Front Counter', 'REC-01', 1)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (60, '60', 9, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (60, 20, 'POA', 'Cash', 60, 0)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (61, '61', 9, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (61, 100, 'POA', 'Cash', 61, 0)")
        modMain.AppOptions.SetOption("next_receipt_number", "3001")

        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            Dim form As New BrateNo.Forms.ReceiptingAndPayments.POAForm
            ' The window is put into refund mode before it is made an MDI child and shown.
            form.NewRefund()
            form.MdiParent = main
            form.Show()
            ' The drawer is set directly, as its workstation is REC-01.
            form.ChangeCashDrawer(1)
            Dim customers = Control(Of ComboBox)(form, "cboCustomer")
            customers.SelectedIndex = customers.FindStringExact("TITLE CO")
            Control(Of Button)(form, "btnSelect").PerformClick()
            Dim paymentTypes = Control(Of ComboBox)(form, "cboPaymentType")
            ' More than the balance of 120, typed with a thousands separator, is refused.
            DocumentFormTests.AnswerMessageBox("OK")
            paymentTypes.SelectedIndex = paymentTypes.FindStringExact("Cash")
            Control(Of TextBox)(form, "txtAmount").Text = "1,000"
            ' "1,000" reads as a thousand, which is more than the balance of 120. It is refused,
            ' and the warning is answered with OK.
            Control(Of Button)(form, "btnAdd").PerformClick()
            ' Cash is picked again before the 50 that will be accepted.
            paymentTypes.SelectedIndex = paymentTypes.FindStringExact("Cash")
            Control(Of TextBox)(form, "txtAmount").Text = "50"
            Control(Of Button)(form, "btnAdd").PerformClick()
            ' The notes are stored with the refund.
            Control(Of TextBox)(form, "txtNotes").Text = "Closing the account"
            Control(Of Button)(form, "btnSave").PerformClick()
            Assert.True(form.IsDisposed)
            modMain.MainForm = Nothing
        End Using

        ' The refund is saved as a receipt of type ROA.
        Dim refundId As Integer = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Receipts WHERE Type = 'ROA'"))
        ' 20 from the first prepayment, the other 30 from the next.
        Assert.Equal(20D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE TransactionType = 'ROA' AND POAReceiptID = 60 AND ReceiptID = " & refundId)))
        ' The first prepayment gives all of its 20, and the rest of the 50, 30, comes from receipt
        ' 61.
        Assert.Equal(30D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE TransactionType = 'ROA' AND POAReceiptID = 61 AND ReceiptID = " & refundId)))
        ' 120 - 50 = 70 is left, all of it on receipt 61.
        Assert.Equal(70D, CDec(modMain.GetOpenPOAs(9, Now).Rows.Cast(Of System.Data.DataRow).Single()("Balance")))
    End Sub

    ''' <summary>
    ''' Open prepayments are only the unvoided ones of this customer with money left after draws and
    ''' refunds.
    ''' </summary>
    <Fact>
    Public Sub OpenPrepaymentsAreThoseWithMoneyLeftAfterDrawsAndRefunds()
        ' Prepayment rows are inserted directly below.
        SelectFreshDatabase()
        ' 60: 100 less a 30 draw and a 10 refund on account; 61: used up; 62: voided; 63: another customer's.
        TestDatabase.Execute("INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (60, '60', 9, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (60, 100, 'POA', 'Cash', 60, 0)",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (70, 30, 'Document', 'On Account', 60, 0)",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (71, 10, 'ROA', 'Cash', 60, 0)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (61, '61', 9, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (61, 20, 'POA', 'Cash', 61, 0)",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (72, 20, 'Document', 'On Account', 61, 0)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (62, '62', 9, 'POA', 1, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (62, 40, 'POA', 'Cash', 62, 1)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (63, '63', 8, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (63, 50, 'POA', 'Cash', 63, 0)")
        ' The draws' receipts are the customer's too.
        TestDatabase.Execute("INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (70, '70', 9, 'Receipt', 0, '2020-01-03 00:00:00')",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (71, '71', 9, 'ROA', 0, '2020-01-03 00:00:00')",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (72, '72', 9, 'Receipt', 0, '2020-01-03 00:00:00')")

        ' Receipt 60 has 100 - 30 - 10 = 60 left. Receipt 61 has 20 - 20 = 0, receipt 62 is void
        ' and receipt 63 belongs to customer 8.
        Dim open = modMain.GetOpenPOAs(9, Now).Rows.Cast(Of System.Data.DataRow).ToList()
        Assert.Equal({60L}, open.Select(Function(r) CLng(r("ReceiptID"))))
        ' The balance left on receipt 60.
        Assert.Equal(60D, CDec(open.Single()("Balance")))
    End Sub

    ''' <summary>
    ''' A charge left unpaid by a charge customer is paid from its prepaid balances, the first of
    ''' them first.
    ''' </summary>
    <Fact>
    Public Sub UnpaidChargeIsPaidFromTheCustomersPrepaidBalances()
        SelectFreshDatabase()
        ' Two prepaid receipts of debit customer 9: 10 left on the first, 100 on the second.
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, Credit, Debit, Active) VALUES (9, 'TITLE CO', 0, 1, 1)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (50, '50', 9, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (50, 10, 'POA', 'Cash', 50, 0)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (51, '51', 9, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (51, 100, 'POA', 'Cash', 51, 0)")

        ' A fee of 25 with no payments, for debit customer 9.
        Dim form = NewReceipt(9, 25D)
        ' Saving with no payments is expected to draw the 25 from the prepayments.
        Control(Of Button)(form, "btnSave").PerformClick()

        Dim receiptId As Integer = CInt(TestDatabase.Scalar("SELECT MAX(ReceiptID) FROM Receipts"))
        ' The first prepayment gives its whole 10.
        Assert.Equal(10D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'On Account' AND POAReceiptID = 50 AND ReceiptID = " & receiptId)))
        ' The rest, 25 - 10 = 15, comes from receipt 51.
        Assert.Equal(15D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'On Account' AND POAReceiptID = 51 AND ReceiptID = " & receiptId)))
        ' The smallest account ID among the draws is 3.
        Assert.Equal(3L, CLng(TestDatabase.Scalar("SELECT MIN(AccountID) FROM Transactions WHERE PaymentType = 'On Account' AND ReceiptID = " & receiptId)))
    End Sub

    ''' <summary>
    ''' A charge customer's check pays first, and only what it leaves is drawn from the prepaid
    ''' balance.
    ''' </summary>
    <Fact>
    Public Sub DebitCustomersReceiptPaidByCheckDrawsOnlyTheRestFromThePrepaidBalance()
        SelectFreshDatabase()
        ' A single prepayment of 100.
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, Credit, Debit, Active) VALUES (9, 'TITLE CO', 0, 1, 1)",
                "INSERT INTO Receipts (ReceiptID, ReceiptNumber, CustomerID, Type, Void, ReceiptDateTime) VALUES (50, '50', 9, 'POA', 0, '2020-01-02 00:00:00')",
                "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, POAReceiptID, Void) VALUES (50, 100, 'POA', 'Cash', 50, 0)")

        ' 25 of fees on two accounts, paid by a check of 25, then by a check of 10.
        For Each check In {25D, 10D}
            ' A receipt of 25 paid by check, first a check of 25 and then a check of 10.
            Dim form = NewReceipt(9, 25D, New Object() {"Check", check, "101"})
            ' Charge rows go in by column position. Fee items 7 and 8 on accounts 6 and 7 make 15
            ' + 10 = 25.
            form.dtCharges.Rows.Add(1, 7, 6, 15D)
            form.dtCharges.Rows.Add(1, 8, 7, 10D)
            ' The check of 25 covers the charges, so nothing is drawn. The check of 10 leaves 15,
            ' which is drawn, so 100 - 15 = 85 remains.
            Control(Of Button)(form, "btnSave").PerformClick()
        Next
        ' The first drew nothing, the second the 15 its check left.
        Assert.Equal(85D, CDec(modMain.GetOpenPOAs(9, Now).Rows.Cast(Of System.Data.DataRow).Single()("Balance")))
    End Sub

End Class
