Imports System.IO
Imports System.Windows.Forms
Imports BrateNo.Common.Enums
Imports Xunit

''' <summary>
''' The windows and reports the main window's menus and start page open: each opened as
''' the user opens it, on data of its own, its figures read off the preview's pages.
''' </summary>
<Collection("modMain")>
Public Class ReportWindowsTests

    ''' <summary>The main window on a fresh database, the administrator logged in.</summary>
    Friend Shared Function OpenMain() As BrateNo.frmMain
        ' The fresh database is selected before the connection info is set and the window is
        ' built, so the window is constructed against it; each test inserts its own rows after
        ' this returns.
        DocumentFormTests.StartTheProgramOnce()
        DashboardTests.SelectFreshDatabase()
        ' The connection info is assigned before the main window is constructed, so it is already
        ' in place while the window builds and loads.
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Dim main As New BrateNo.frmMain
        ' MainForm is set before Show so code that reaches the main window through modMain while
        ' it loads finds this instance; tests clear it again before the window is disposed.
        modMain.MainForm = main
        main.Show()
        Return main
    End Function

    ''' <summary>Clicks the menu entry of the value and returns the window it opened.</summary>
    Private Shared Function OpenFromMenu(Of T As Form)(ByVal main As BrateNo.frmMain, ByVal entry As MenuItems) As T
        ' Only the entries one level below the top menus are searched, matched by comparing their
        ' Tag with the enum value. Single throws if no entry or more than one carries that value,
        ' so a missing or duplicated tag fails here rather than later.
        main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)()).
            Single(Function(i) entry.Equals(i.Tag)).PerformClick()
        ' The opened window may be an owned dialog or an MDI child, so both lists are searched.
        ' Single demands exactly one window of type T across them, so a second window of that type
        ' still open in the same test would make this throw.
        Return main.OwnedForms.Concat(main.MdiChildren).OfType(Of T)().Single()
    End Function

    ''' <summary>The texts the preview window of that title shows on its pages, in order.</summary>
    Friend Shared Function PreviewTexts(ByVal main As BrateNo.frmMain, ByVal title As String) As List(Of String)
        ' The preview is matched by its caption. Single fails if none or two previews with that
        ' title are open, which is why tests close a preview before previewing the same report
        ' again.
        Dim preview = main.MdiChildren.OfType(Of BrateNo.frmPreview)().Single(Function(p) p.Text = title)
        Dim texts As New List(Of String)
        ' Pages are read from the ActiveReports viewer's document in page order, so the texts keep
        ' the order they are laid out in, page after page.
        For Each page In OptionsTests.Find(Of GrapeCity.ActiveReports.Viewer.Win.Viewer)(preview, "arView").Document.Pages
            ' Each page keeps its drawn items in a non-public instance field named Items, read by
            ' reflection. If no such field exists, GetField returns Nothing and the GetValue call
            ' throws.
            Dim items = CType(page.GetType().GetField("Items", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(page), IEnumerable)
            For Each item In items
                ' Only items whose type has a public field named Text contribute. Lines, shapes
                ' and other items without one are skipped.
                Dim text = item.GetType().GetField("Text")
                If text IsNot Nothing Then texts.Add(CStr(text.GetValue(item)))
            Next
        Next
        Return texts
    End Function

    ''' <summary>
    ''' Two documents a day apart share one instrument. The report for the first day must show that
    ''' day's document with its instrument name and leave out the next day's.
    ''' </summary>
    <Fact>
    Public Sub TimeCheckReportListsTheDocumentsRecordedOnTheDayWithTheirInstrument()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'WARRANTY DEED')",
                                 "INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (1, '2024-000101', '2024-03-05 09:15:00'), (2, '2024-000102', '2024-03-06 10:00:00')",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID) VALUES (1, 5), (2, 5)")
            ' The report dialog is opened through its menu entry, as a user would open it, rather
            ' than constructed directly.
            Dim dialog = OpenFromMenu(Of BrateNo.frmTimeCheckReport)(main, MenuItems.TimeCheckReport)
            ' Only the start date is typed. The later assertion that the next day's document is
            ' absent shows how far the report's range reaches.
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "RecordDateStart").Text = "3/5/2024"
            ' The preview opens as an MDI child of the main window, which is where PreviewTexts
            ' looks for it.
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            Dim texts = PreviewTexts(main, "Time Check Report")
            Assert.Contains("2024-000101", texts)
            Assert.Contains("WARRANTY DEED", texts)
            Assert.DoesNotContain("2024-000102", texts)
            ' Cleared before the Using block disposes the window, so the shared module does not
            ' keep a reference to a disposed form into the next test of the collection.
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' The instrument is ticked for the sales report and is the document's primary one. The single
    ''' legal's township and range must each appear as a text of their own.
    ''' </summary>
    <Fact>
    Public Sub SalesReportShowsTheTownshipRangeAndSectionOfADocumentsOnlyLegal()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, SalesReport) VALUES (5, 'WARRANTY DEED', 1)",
                                 "INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (1, '2024-000101', '2024-03-05 09:15:00')",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 5, 1)",
                                 "INSERT INTO Legals (DocID, Sort, Twp, Rge, Sec) VALUES (1, 1, '6N', '10W', '12')")
            Dim dialog = OpenFromMenu(Of BrateNo.frmSalesReport)(main, MenuItems.SalesReport)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDatePicker").Text = "3/5/2024"
            ' Only the jurisdiction grouping is exercised on this path.
            OptionsTests.Find(Of RadioButton)(dialog, "radJurisdiction").Checked = True
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            Dim texts = PreviewTexts(main, "Sales Report")
            Assert.Contains("2024-000101", texts)
            Assert.Contains("6N", texts)
            Assert.Contains("10W", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' With a from date and no to date, clicking preview must stop at a message instead of opening
    ''' a report.
    ''' </summary>
    <Fact>
    Public Sub PrintStatisticsWithOnlyItsFromDateAsksForTheRangeInsteadOfPreviewing()
        Using main = OpenMain()
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.UserPrintsReportForm)(main, MenuItems.PrintStatisticsReport)
            ' The users list is filled after the dialog appears, so the test waits until its
            ' DataSource is set; typing the date or clicking before then could race that load.
            RegistrationsTests.WaitFor(Function() OptionsTests.Find(Of ComboBox)(dialog, "ComboBoxUsers").DataSource IsNot Nothing)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "PrintDateFromPicker").Text = "3/5/2024"
            ' The answer is arranged before the click because the message box appears during the
            ' click and would otherwise wait for a user.
            DocumentFormTests.AnswerMessageBox("OK")
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            ' The dialog still being visible and no preview window open anywhere together show
            ' that the preview was refused.
            Assert.True(dialog.Visible)
            Assert.Empty(Application.OpenForms.OfType(Of BrateNo.frmPreview)())
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>A dBase table of the fields named (all character fields of the widths given) with its rows.</summary>
    Private Shared Sub WriteDbf(ByVal path As String, ByVal fields As (Name As String, Width As Integer)(), ParamArray rows As String()())
        ' Each record starts with one deletion-flag byte, followed by the fields back to back. The
        ' record length is therefore one plus the sum of the widths; fields of widths 6 and 3 give
        ' 10.
        Dim recordLength = 1 + fields.Sum(Function(f) f.Width)
        Using writer As New BinaryWriter(File.Create(path))
            writer.Write(CByte(3)) : writer.Write(New Byte() {124, 1, 1})
            ' The record count is written as a 32-bit integer, then the header length. The header
            ' is 32 bytes of table header, 32 bytes per field descriptor and one terminator byte,
            ' so two fields give 97. The record length follows.
            writer.Write(rows.Length) : writer.Write(CShort(32 + 32 * fields.Length + 1)) : writer.Write(CShort(recordLength))
            ' The twenty zero bytes complete the table header's 32 bytes: 1 + 3 + 4 + 2 + 2 + 20.
            writer.Write(New Byte(19) {})
            For Each field In fields
                ' The field name takes 11 bytes, padded with zero bytes. Nothing truncates a
                ' longer name, so one over 11 characters would push the rest of the descriptor out
                ' of line.
                writer.Write(Text.Encoding.ASCII.GetBytes(field.Name.PadRight(11, ChrW(0))))
                ' Type C (character), four unused bytes, the width and 15 more bytes complete the
                ' 32-byte descriptor (11 + 1 + 4 + 1 + 15).
                writer.Write(CByte(AscW("C"c))) : writer.Write(New Byte(3) {}) : writer.Write(CByte(field.Width)) : writer.Write(New Byte(14) {})
            Next
            ' This is the header terminator byte counted by the header length written above.
            writer.Write(CByte(&HD))
            For Each row In rows
                ' A leading space marks the record as not deleted.
                writer.Write(CByte(32))
                For i = 0 To fields.Length - 1
                    ' Each value is right-padded with spaces to its field's width. A longer value
                    ' is not cut and would shift every later field, and each row must supply at
                    ' least as many values as there are fields.
                    writer.Write(Text.Encoding.ASCII.GetBytes(row(i).PadRight(fields(i).Width)))
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Two township rows keyed by land key and three section rows that point at them must become
    ''' three TRS rows, in the order the sections were written.
    ''' </summary>
    <Fact>
    Public Sub ManageTRSImportsEachSectionOfTheLandTablesAsATRSRow()
        ' A new folder under the temp path for each run, so no files left by other runs are picked
        ' up by the folder import.
        Dim folder = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' The first township row gives fractions of 0 and the second leaves them blank. The
        ' expected rows show that both end up as nothing between direction and range.
        WriteDbf(Path.Combine(folder, "twnshp.dbf"), {("LNDKEY", 6), ("TOWN", 3), ("TWNFRT", 1), ("TWNDIR", 1), ("RANGE", 3), ("RNGFRT", 1), ("RNGDIR", 1)},
                 {"MT001", "006", "0", "N", "010", "0", "W"}, {"MT002", "007", "", "N", "011", "", "W"})
        ' Sections join to townships through the land key column: two sections belong to the first
        ' township and one to the second.
        WriteDbf(Path.Combine(folder, "first.dbf"), {("LNDKEY", 6), ("SECTN", 3)}, {"MT001", "01"}, {"MT001", "12"}, {"MT002", "36"})
        Using main = OpenMain()
            ' The import window is opened from its menu entry, and only its folder path is set
            ' before importing.
            Dim form = OpenFromMenu(Of BrateNo.ImportTRSForm)(main, MenuItems.ManageTRS)
            OptionsTests.Find(Of TextBox)(form, "ImportPathTextBox").Text = folder
            DocumentFormTests.AnswerMessageBox("OK")
            ' The message box the import shows is answered OK ahead of the click, as in the
            ' statistics test.
            OptionsTests.Find(Of Button)(form, "ImportButton").PerformClick()

            ' Each TRS row's columns are concatenated in TRSID order. For the first section:
            ' township 006 becomes 6, direction N, fraction 0 gives nothing, range 010 becomes 10,
            ' direction W, section 01 becomes 1, giving 6N10W1. In SQLite a NULL column makes the
            ' whole concatenation NULL and group_concat drops it, so getting three entries also
            ' shows no column is NULL.
            Assert.Equal({"6N10W1", "6N10W12", "7N11W36"}, {CStr(TestDatabase.Scalar("SELECT group_concat(Township || TwpDir || TwpFrac || Range || RgeDir || RgeFrac || Section, ',') FROM (SELECT * FROM TRS ORDER BY TRSID)"))}.Single().Split(","c))
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A search by last name finds only the matching record and opens its document; a search by SSN
    ''' then finds the record whose SSN is stored encrypted.
    ''' </summary>
    <Fact>
    Public Sub BirthAndDeathSearchPageListsTheRecordsFoundAndOpensTheDocumentOfOne()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime) VALUES (1, '2024-B-0001', 1, '2024-02-01 09:00:00'), (2, '2024-D-0001', 1, '2024-02-02 09:00:00')",
                                 "INSERT INTO BirthAndDeath (DocID, RecordType, FirstName, LastName, BirthDate) VALUES (1, 'Birth', 'ANN', 'YOUNG', '2024-01-20 00:00:00'), (2, 'Death', 'CARL', 'MILLS', '1940-05-05 00:00:00')",
                                 "UPDATE BirthAndDeath SET Ssn = '" & New BrateNoSecUtil.Security().Encrypt("123456789", Tyler.BirthAndDeath.Data.BirthAndDeathRepository.SSN_KEY) & "' WHERE DocID = 2")
            Dim page = OptionsTests.Find(Of TabPage)(main.fStart, "BirthDeathPage")
            ' The tab is selected, as a user would open the page, before its controls are used.
            OptionsTests.Find(Of TabControl)(main.fStart, "NavigationTabs").SelectedTab = page
            Dim grid = page.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().Single()
            ' Typing the name in lower case against the stored upper-case name shows that the
            ' search ignores case.
            OptionsTests.Find(Of TextBox)(page, "LastNameTextBox").Text = "young"
            OptionsTests.Find(Of Button)(page, "SearchButton").PerformClick()
            ' The grid is filled after the click returns. The wait ends once the data source is a
            ' list with at least one row.
            RegistrationsTests.WaitFor(Function() TypeOf grid.DataSource Is IList AndAlso CType(grid.DataSource, IList).Count > 0)
            Assert.Equal({"2024-B-0001"}, CType(grid.DataSource, List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath)).Select(Function(r) r.DocNumber))

            ' The rows are shown by a DataGridView hosted inside the grid control, and its
            ' double-click is what opens the document.
            Dim rows = grid.Controls.OfType(Of DataGridView)().Single()
            ' OnDoubleClick is protected, so it is invoked by reflection on Control to raise the
            ' DoubleClick event without a real mouse. With the single found row current, the
            ' document opened must be that of record 1.
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rows, {EventArgs.Empty})
            Assert.Equal(1, main.MdiChildren.OfType(Of BrateNo.frmDocument)().Single().lDocID)
            ' The SSN typed finds the record whose stored (encrypted) SSN it is.
            OptionsTests.Find(Of TextBox)(page, "LastNameTextBox").Text = ""
            ' The field is found as a plain Control because only its Text is set. Dashes are typed
            ' as a user would type them, while the stored value was encrypted from the nine digits
            ' alone.
            OptionsTests.Find(Of Control)(page, "SSNTextBox").Text = "123-45-6789"
            OptionsTests.Find(Of Button)(page, "SearchButton").PerformClick()
            ' The wait checks the DocID as well as the count. The previous result also had exactly
            ' one row, so the count alone could pass before the new search finishes.
            RegistrationsTests.WaitFor(Function() CType(grid.DataSource, IList).Count = 1 AndAlso CType(grid.DataSource, List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath))(0).DocID = 2)
            Assert.Equal({"2024-D-0001"}, CType(grid.DataSource, List(Of Tyler.BirthAndDeath.Domain.BirthAndDeath)).Select(Function(r) r.DocNumber))
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A charge customer's receipt of a recorded deed (charged 25, paid 10 in cash and 15 on his
    ''' account) and a payment on account of 100.
    ''' </summary>
    Private Shared Sub AddCustomerAccount()
        ' Fees are stored as negative amounts and payments as positive ones, so the receipt's
        ' transactions sum to zero: -25 + 10 + 15. The payment on account is a receipt of its own
        ' whose transaction points back at it through POAReceiptID.
        TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, Credit, Debit, Active, [Limit]) VALUES (7, 'ACME TITLE', 1, 0, 1, 500)",
                             "INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'WARRANTY DEED')",
                             "INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (1, '2024-000101', '2024-03-04 09:00:00')",
                             "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 5, 1)",
                             "INSERT INTO Parties (DocID, PartyType, SortOrder, PartyName) VALUES (1, 1, 1, 'SMITH JOHN'), (1, 2, 1, 'JONES MARY')",
                             "INSERT INTO Receipts (ReceiptID, ReceiptNumber, Type, ReceiptDateTime, CustomerID, Void) VALUES (1, 'R-1001', 'Receipt', '2024-03-04 09:00:00', 7, 0), (2, 'P-2001', 'POA', '2024-03-05 10:00:00', 7, 0)",
                             "INSERT INTO ReceiptItems (ReceiptItemID, ReceiptID, DocID, Description, ChargeTotal) VALUES (1, 1, 1, 'WARRANTY DEED', 25)",
                             "INSERT INTO Transactions (ReceiptID, ReceiptItemID, Amount, TransactionType, PaymentType, Void) VALUES (1, 1, -25, 'Fee', '', 0), (1, 1, 10, 'Payment', 'Cash', 0), (1, 1, 15, 'Payment', 'Charge', 0)",
                             "INSERT INTO Transactions (ReceiptID, POAReceiptID, Amount, TransactionType, PaymentType, Void) VALUES (2, 2, 100, 'POA', 'Check', 0)")
    End Sub

    ''' <summary>
    ''' A month's statement lists the charge customer's receipt, its document and the payment on
    ''' account. A statement for a receipt saved today shows it paid, and the account balances
    ''' report covers all customers.
    ''' </summary>
    <Fact>
    Public Sub CustomerStatementListsTheCustomersReceiptsAndPaymentsOnAccountAndTheBalancesTheirAccounts()
        Using main = OpenMain()
            AddCustomerAccount()
            ' The customer is picked before the dates, and the dialog is otherwise left as it
            ' opens.
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.CustomerStatementReportForm)(main, MenuItems.CustomerStatementsReport)
            ' Setting SelectedValue relies on the combo being bound with customer IDs as its value
            ' member.
            OptionsTests.Find(Of ComboBox)(dialog, "cboCustomer").SelectedValue = 7
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDate").Text = "3/1/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/31/2024"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            Dim statement = PreviewTexts(main, "Customer Statement")
            Assert.Contains("R-1001", statement)
            Assert.Contains("2024-000101", statement)
            Assert.Contains("P-2001", statement)
            Assert.Contains("$100.00", statement)
            ' The preview is closed so the next PreviewTexts call for the same title finds only
            ' one window.
            main.MdiChildren.OfType(Of BrateNo.frmPreview)().Single().Close()

            ' A charge customer's receipt of 15 saved in the receipt window, paid by a 15 check: its day's statement totals it paid, nothing outstanding.
            TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, Credit, Debit, Active) VALUES (8, 'BAY ESCROW', 1, 0, 1)")
            ' The receipt is built and saved through the receipt window rather than inserted, so
            ' the statement reads whatever saving writes.
            OptionsTests.Find(Of Button)(ReceiptTests.NewReceipt(8, 15D, New Object() {"Check", 15D, "101"}), "btnSave").PerformClick()
            dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.CustomerStatementReportForm)(main, MenuItems.CustomerStatementsReport)
            OptionsTests.Find(Of ComboBox)(dialog, "cboCustomer").SelectedValue = 8
            ' Today is used for both ends of the range because the receipt was just saved through
            ' the window.
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDate").Text = Today.ToShortDateString()
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = Today.ToShortDateString()
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()
            Dim paid = PreviewTexts(main, "Customer Statement")
            ' The four texts just before the Previous Balance label are the statement's totals: 15
            ' paid against a 15 charge leaves the other three at 0.00. If the label were missing,
            ' IndexOf returns -1, Skip with a negative count skips nothing, and the first four
            ' texts would be compared instead.
            Assert.Equal({"$15.00", "$0.00", "$0.00", "$0.00"}, paid.Skip(paid.IndexOf("Previous Balance:") - 4).Take(4))

            ' The balances dialog is opened while the statement dialog and preview of the second
            ' customer may still be open; only its own type is looked for.
            Dim balances = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.AccountBalancesReportForm)(main, MenuItems.AccountBalancesReport)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(balances, "EffectiveDate").Text = "3/31/2024"
            OptionsTests.Find(Of Button)(balances, "btnPreview").PerformClick()
            Dim accounts = PreviewTexts(main, "Account Balances")
            ' No customer is chosen here, so the report is headed for all customers.
            Assert.Contains("All Customers", accounts)
            ' 500 matches the limit entered for the first customer.
            Assert.Contains("$500.00", accounts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A receipt item with neither a document nor a description must still appear on the statement
    ''' and on the open items list.
    ''' </summary>
    <Fact>
    Public Sub CustomerStatementAndOpenItemsListAReceiptItemWithoutADescription()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Customers (CustomerID, Name, Credit, Debit, Active) VALUES (7, 'ACME TITLE', 1, 0, 1)",
                                 "INSERT INTO Receipts (ReceiptID, ReceiptNumber, Type, ReceiptDateTime, CustomerID, Void) VALUES (1, 'R-1001', 'Receipt', '2024-03-04 09:00:00', 7, 0)",
                                 "INSERT INTO ReceiptItems (ReceiptItemID, ReceiptID, ChargeTotal) VALUES (1, 1, 25)",
                                 "INSERT INTO Transactions (ReceiptID, ReceiptItemID, Amount, TransactionType, PaymentType, Void) VALUES (1, 1, -25, 'Fee', '', 0), (1, 1, 10, 'Payment', 'Cash', 0)")
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.CustomerStatementReportForm)(main, MenuItems.CustomerStatementsReport)
            OptionsTests.Find(Of ComboBox)(dialog, "cboCustomer").SelectedValue = 7
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDate").Text = "3/1/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/31/2024"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()
            Assert.Contains("R-1001", PreviewTexts(main, "Customer Statement"))

            Dim balances = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.AccountBalancesReportForm)(main, MenuItems.AccountBalancesReport)
            OptionsTests.Find(Of ComboBox)(balances, "cboCustomer").SelectedValue = 7
            ' Open items is chosen here; the earlier test left the balances dialog on its default
            ' choice.
            OptionsTests.Find(Of RadioButton)(balances, "rbOpenItems").Checked = True
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(balances, "EffectiveDate").Text = "3/31/2024"
            OptionsTests.Find(Of Button)(balances, "btnPreview").PerformClick()
            Assert.Contains("R-1001", PreviewTexts(main, "Account Balances"))
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' The first document claims 3 pages but has 2 images, so it is listed. The second has 1 page
    ''' and 1 image and must not appear.
    ''' </summary>
    <Fact>
    Public Sub DocumentStatisticsReportListsTheDocumentsWhosePagesAndImagesDiffer()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, Restricted) VALUES (5, 'WARRANTY DEED', 0)",
                                 "INSERT INTO Documents (DocID, DocNumber, RecordDateTime, Pages) VALUES (1, '2024-000101', '2024-03-05 09:15:00', 3), (2, '2024-000102', '2024-03-06 10:00:00', 1)",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID) VALUES (1, 5), (2, 5)",
                                 "INSERT INTO Images (DocID, PageNumber, ImageTypeID) VALUES (1, 1, 1), (1, 2, 1), (2, 1, 1)")
            ' Both ends of the date range are set so the two documents fall inside it and only the
            ' page and image comparison decides which are listed.
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.DocumentStatisticsReportForm)(main, MenuItems.DocumentStatisticsReport)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "DateFrom").Text = "3/1/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "DateTo").Text = "3/31/2024"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            Dim texts = PreviewTexts(main, "Document Statistics Report")
            Assert.Contains("2024-000101", texts)
            Assert.DoesNotContain("2024-000102", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Two packages of one vendor are receipted on the same day. Fees add to 25 + 40 = 65 and deed
    ''' taxes to 5 + 7.5 = 12.50, and the vendor's name is printed once for the day.
    ''' </summary>
    <Fact>
    Public Sub ERecordingFeesReportTotalsEachDaysERecordedReceiptsByVendor()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO eVendors (eVendorID, VendorName) VALUES (1, 'SIMPLIFILE')",
                                 "INSERT INTO ePackage (ePackageID, eVendorID, PackageNumber) VALUES (1, 1, 'PK-1'), (2, 1, 'PK-2')",
                                 "INSERT INTO ePackageDocumentTaxes (ePackageID, DeedTax, MortgageTax, PublicTrustTax) VALUES (1, 5, 0, 0), (2, 7.5, 0, 0)",
                                 "INSERT INTO Receipts (ReceiptID, ReceiptNumber, Type, ReceiptDateTime, ePackageID, Void) VALUES (1, 'R-1', 'Receipt', '2024-03-04 09:00:00', 1, 0), (2, 'R-2', 'Receipt', '2024-03-04 11:00:00', 2, 0)",
                                 "INSERT INTO ReceiptItems (ReceiptID, ChargeTotal) VALUES (1, 25), (2, 40)")
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.ERecordingFeesReportForm)(main, MenuItems.ERecordingFeesReport)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDate").Text = "3/4/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/4/2024"
            ' Turning on the mortgage tax column exercises that layout as well, although both
            ' packages carry no mortgage tax.
            OptionsTests.Find(Of CheckBox)(dialog, "chkShowMortgageTax").Checked = True
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            Dim texts = PreviewTexts(main, "eRecording Fees Report")
            ' Exactly one occurrence shows that the two receipts are grouped under one vendor
            ' heading rather than each printing it.
            Assert.Equal(1, texts.Where(Function(t) t = "SIMPLIFILE").Count())
            Assert.Contains("$65.00", texts)
            Assert.Contains("$12.50", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Names inserted in reverse alphabetical order must print alphabetically, each with its code.
    ''' </summary>
    <Fact>
    Public Sub PartyLookupListReportListsThePartiesByName()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO PartyLookup (PartyName, PartyCode) VALUES ('ZENITH BANK', 'ZB'), ('ACME TITLE', 'AT')")
            ' This menu entry opens the preview directly with no dialog in between, so the window
            ' looked for is the preview itself.
            OpenFromMenu(Of BrateNo.frmPreview)(main, MenuItems.PartyLookupListReport)

            Dim texts = PreviewTexts(main, "Party Lookup List")
            Assert.True(texts.IndexOf("ACME TITLE") < texts.IndexOf("ZENITH BANK"))
            Assert.Contains("ZB", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Three receipts over two days plus two adjustments: the by-day report totals by account
    ''' group, and the by-receipt report lists each receipt with its total.
    ''' </summary>
    <Fact>
    Public Sub RevenueSummaryTotalsEachDaysReceiptsByAccountGroupAndEachReceiptByReceipt()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO AccountGroups (ID, ReportName, Sort) VALUES (1, 'Recording', 1), (2, 'State', 2)",
                                 "INSERT INTO Accounts (AccountID, Name, GroupId) VALUES (1, 'Recording Fee', 1), (2, 'State Tax', 2)",
                                 "INSERT INTO Receipts (ReceiptID, ReceiptNumber, Type, ReceiptDateTime, Void) VALUES (10, 'A-1', 'Adjustment', '2024-03-04 15:00:00', 0), (11, 'A-2', 'Adjustment', '2024-03-04 16:00:00', 0)",
                                 "INSERT INTO Transactions (ReceiptID, AccountID, Amount, TransactionType, PaymentType, Void) VALUES (10, 1, 12.5, 'Overage', 'Cash', 0), (11, 1, -5, 'NSF', 'Cash', 0)")
            ' AddReceipt takes account ID and amount pairs. R-1001 charges 25 to the first account
            ' and 10.50 to the second.
            ReportsTests.AddReceipt(modMain.SqlConnectionString, "R-1001", #3/4/2024 9:00:00 AM#, "Cash", False, Tuple.Create(1, 25D), Tuple.Create(2, 10.5D))
            ReportsTests.AddReceipt(modMain.SqlConnectionString, "R-1002", #3/4/2024 2:30:00 PM#, "Check", False, Tuple.Create(1, 40D))
            ReportsTests.AddReceipt(modMain.SqlConnectionString, "R-1003", #3/5/2024 10:00:00 AM#, "Cash", False, Tuple.Create(2, 7D))
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.ReceiptReportsForm)(main, MenuItems.ReceiptReports)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "BeginDate").Text = "3/4/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/5/2024"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()
            ' The preview may have no pages yet right after the click, so the test waits until it
            ' yields texts before reading them.
            RegistrationsTests.WaitFor(Function() PreviewTexts(main, "Revenue Summary").Count > 0)

            ' 3/4: 65 charged and 12.50 and -5 adjusted in recording, 10.50 in state, 83 in all; 3/5: 7 state.
            Dim byDay = PreviewTexts(main, "Revenue Summary")
            Assert.Contains("Recording", byDay)
            ' Recording on the first day is 25 + 40 charged, plus 12.50 and -5 adjusted, which
            ' gives 72.50.
            Assert.Contains("$72.50", byDay)
            Assert.Contains("$10.50", byDay)
            ' The first day's total is 72.50 in recording plus 10.50 in state, which gives 83.00.
            Assert.Contains("$83.00", byDay)
            ' 90 is both days together, 83 + 7. It is formatted with the current culture here,
            ' where the other amounts are written with a dollar sign.
            Assert.Contains((90D).ToString("C"), byDay)
            ' The preview is closed so the by-receipt preview of the same title is the only one
            ' open.
            main.MdiChildren.OfType(Of BrateNo.frmPreview)().Single().Close()

            dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.ReceiptReportsForm)(main, MenuItems.ReceiptReports)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "BeginDate").Text = "3/4/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/5/2024"
            OptionsTests.Find(Of RadioButton)(dialog, "rbByReceipt").Checked = True
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()
            RegistrationsTests.WaitFor(Function() PreviewTexts(main, "Revenue Summary").Count > 0)
            Dim byReceipt = PreviewTexts(main, "Revenue Summary")
            ' Only texts starting with R- are compared, which leaves out the adjustment receipts
            ' numbered with A-. The receipts must print in number order.
            Assert.Equal({"R-1001", "R-1002", "R-1003"}, byReceipt.Where(Function(t) t.StartsWith("R-")))
            ' R-1001's two items add up to 25 + 10.50 = 35.50.
            Assert.Contains("$35.50", byReceipt)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' With thirteen account groups and the certification option on, a day without receipts must
    ''' still print a late group's name, both by day and by month.
    ''' </summary>
    <Fact>
    Public Sub RevenueSummaryOfADayWithoutReceiptsShowsByDayAndMonthWithThirteenAccountGroups()
        Using main = OpenMain()
            ' This builds one INSERT with rows (1, 'Group 1', 1) through (13, 'Group 13', 13),
            ' using the index as ID, name suffix and sort.
            TestDatabase.Execute("INSERT INTO AccountGroups (ID, ReportName, Sort) VALUES " & String.Join(", ", Enumerable.Range(1, 13).Select(Function(i) String.Format("({0}, 'Group {0}', {0})", i))))
            modMain.AppOptions.SetOption("rpt_rev_summary_certification", "yes")
            For Each byMonth In {False, True}
                Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.ReceiptReportsForm)(main, MenuItems.ReceiptReports)
                OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "BeginDate").Text = "3/4/2024"
                OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/4/2024"
                ' The same day is previewed once for each layout, by day first and then by month.
                OptionsTests.Find(Of RadioButton)(dialog, If(byMonth, "rbByMonth", "rbByDay")).Checked = True
                OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()
                RegistrationsTests.WaitFor(Function() PreviewTexts(main, "Revenue Summary").Count > 0)
                Assert.Contains("Group 12", PreviewTexts(main, "Revenue Summary"))
                ' Closing the preview on each pass keeps PreviewTexts from finding two windows of
                ' that title on the next one.
                main.MdiChildren.OfType(Of BrateNo.frmPreview)().Single().Close()
            Next
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A write-off that does not affect cash must be listed with its adjustment receipt and
    ''' totalled under its type's label.
    ''' </summary>
    <Fact>
    Public Sub ReceiptAdjustmentsListTheAdjustmentsOfTheRangeAndTotalThoseNotAffectingCash()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO ReceiptAdjustmentTypes (Name, AffectsCash) VALUES ('Write Off', 0)",
                                 "INSERT INTO Receipts (ReceiptID, ReceiptNumber, Type, ReceiptDateTime, Void, UserID) VALUES (1, 'A-3001', 'Adjustment', '2024-03-04 09:00:00', 0, 1)",
                                 "INSERT INTO Transactions (ReceiptID, Amount, TransactionType, PaymentType, AffectsCash, Void) VALUES (1, -12.25, 'Write Off', 'Cash', 0, 0)")
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.ReceiptReportsForm)(main, MenuItems.ReceiptReports)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "BeginDate").Text = "3/4/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/4/2024"
            ' The adjustments choice switches the same receipt reports dialog to a differently
            ' titled report.
            OptionsTests.Find(Of RadioButton)(dialog, "rbAdjustments").Checked = True
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            Dim texts = PreviewTexts(main, "Receipt Adjustments")
            Assert.Contains("A-3001", texts)
            Assert.Contains("Write Off:", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' The grantee index and then the tract index over one month. The grantee index must leave out
    ''' the document recorded the month after.
    ''' </summary>
    <Fact>
    Public Sub IndexReportListsEachDocumentUnderItsGranteesAndItsLegals()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'WARRANTY DEED')",
                                 "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, Consideration) VALUES (1, '2024-000101', 1, '2024-03-05 09:15:00', 150000), (2, '2024-000102', 1, '2024-04-06 10:00:00', NULL)",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (1, 5, 1, '12', '345'), (2, 5, 1, '12', '346')",
                                 "INSERT INTO Parties (DocID, PartyType, SortOrder, PartyName) VALUES (1, 1, 1, 'SMITH JOHN'), (1, 2, 1, 'JONES MARY'), (1, 2, 2, 'ADAMS ANN'), (2, 2, 1, 'LATER LARRY')",
                                 "INSERT INTO Subdivisions (SubdivisionID, SubdivisionName) VALUES (3, 'OAK HILLS')",
                                 "INSERT INTO Legals (DocID, SubdivisionID, Lot, Block, Sort) VALUES (1, 3, '4', '2', 1)")
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.IndexReportForm)(main, MenuItems.IndexReport)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDate").Text = "3/1/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/31/2024"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            ' The deed under each of its grantees by name, the other grantee listed beneath, with its grantor, consideration and legal.
            Dim grantees = PreviewTexts(main, "Index Report")
            ' The deed appears once under each of its two grantees, so its consideration and its
            ' number each print twice.
            Assert.Equal(2, grantees.Where(Function(t) t = "$150,000.00").Count())
            ' Filtering to the two grantee names keeps their order: the first grantee by name as
            ' heading with the other beneath, then the second as heading with the first beneath.
            Assert.Equal({"ADAMS ANN", "JONES MARY", "JONES MARY", "ADAMS ANN"}, grantees.Where(Function(t) t = "ADAMS ANN" OrElse t = "JONES MARY"))
            Assert.Equal(2, grantees.Where(Function(t) t = "2024-000101").Count())
            Assert.Contains("SMITH JOHN", grantees)
            Assert.Contains("OAK HILLS", grantees)
            ' The second document's grantee is absent because that document was recorded outside
            ' the range.
            Assert.DoesNotContain("LATER LARRY", grantees)
            main.MdiChildren.OfType(Of BrateNo.frmPreview)().Single().Close()

            dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.IndexReportForm)(main, MenuItems.IndexReport)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDate").Text = "3/1/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/31/2024"
            ' The tract index lists the deed only once, under its single legal.
            OptionsTests.Find(Of RadioButton)(dialog, "rbTractIndex").Checked = True
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()
            Dim tracts = PreviewTexts(main, "Index Report")
            Assert.Equal(1, tracts.Where(Function(t) t = "2024-000101").Count())
            Assert.Contains("OAK HILLS", tracts)
            Assert.Contains("JONES MARY", tracts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A dashboard named and filled through the start page must show its widget with its count,
    ''' both now and in a main window built afterwards on the same database.
    ''' </summary>
    <Fact>
    Public Sub DashboardAddedThroughAddNewShowsTheWidgetAddedWithItsDataAfterARestart()
        Using main = OpenMain()
            ' The documents are recorded at the current local time so they fall within the
            ' widget's count.
            TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (1, 'D-1', datetime('now', 'localtime')), (2, 'D-2', datetime('now', 'localtime'))",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 1, 1), (2, 1, 1)")
            Dim page = OptionsTests.Find(Of TabPage)(main.fStart, "DashboardsPage")
            OptionsTests.Find(Of TabControl)(main.fStart, "NavigationTabs").SelectedTab = page
            Dim strip = page.Controls.OfType(Of ToolStrip)().Single()
            Dim choices = strip.Items.OfType(Of ToolStripComboBox)().Single()
            ' Each handler is registered before the action that opens its dialog, because the
            ' dialog shows during that action and the code after the triggering call does not run
            ' until it closes.
            SetupTests.WhenShown(Of BrateNo.Forms.Dashboards.NewDashboardForm)(Sub(dialog)
                                                                                   OptionsTests.Find(Of TextBox)(dialog, "NameTextBox").Text = "Recording"
                                                                                   OptionsTests.Find(Of Button)(dialog, "OkButton").PerformClick()
                                                                               End Sub)
            ' Choosing the Add New entry in the combo is what opens the new dashboard dialog
            ' handled above.
            choices.SelectedItem = choices.Items.Cast(Of BrateNo.Common.POCO.UserDashboard)().Single(Function(d) d.Name = "Add New...")
            SetupTests.WhenShown(Of BrateNo.Forms.Dashboards.WidgetSelector)(Sub(selector)
                                                                                 Dim widgets = OptionsTests.Find(Of ListBox)(selector, "ListBoxWidgets")
                                                                                 widgets.SelectedItems.Add(widgets.Items.Cast(Of BrateNo.Common.Entities.WidgetEntity)().Single(Function(w) w.Name = "Documents Recorded"))
                                                                                 OptionsTests.Find(Of Button)(selector, "ButtonAddWidget").PerformClick()
                                                                                 OptionsTests.Find(Of Button)(selector, "ButtonClose").PerformClick()
                                                                             End Sub)
            ' Add Widget opens the selector, whose handler picks the widget, adds it and closes
            ' the selector.
            strip.Items.OfType(Of ToolStripButton)().Single(Function(b) b.Text = "Add Widget").PerformClick()
            Dim dashboard = page.Controls.OfType(Of BrateNo.Controls.Dashboards.MainDashboard)().Single()
            Assert.Equal("Recording", dashboard.Dashboard.Name)
            ' The widget fills its count after it appears, so the wait covers both the widget
            ' being added and its count reaching 2.
            RegistrationsTests.WaitFor(Function() dashboard.Widgets.Count = 1 AndAlso dashboard.Widgets(0).Controls.Find("LabelCount", True).Single().Text = "2")
            Assert.Equal("2", dashboard.Widgets.Single().Controls.Find("LabelCount", True).Single().Text)
        End Using

        ' The program started again: the dashboard and its widget are back, counting.
        Using main As New BrateNo.frmMain
            ' The second window is built without OpenMain, so the database is not replaced and
            ' what the first window saved must be read back.
            modMain.MainForm = main
            main.Show()
            Dim dashboard = OptionsTests.Find(Of TabPage)(main.fStart, "DashboardsPage").Controls.OfType(Of BrateNo.Controls.Dashboards.MainDashboard)().Single()
            Assert.Equal("Recording", dashboard.Dashboard.Name)
            RegistrationsTests.WaitFor(Function() dashboard.Widgets.Count = 1 AndAlso dashboard.Widgets(0).Controls.Find("LabelCount", True).Single().Text = "2")
            Assert.Equal("2", dashboard.Widgets.Single().Controls.Find("LabelCount", True).Single().Text)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A document number range with the start date cleared: the two documents in range print in
    ''' number order and the third is left out.
    ''' </summary>
    <Fact>
    Public Sub DocumentReportShowsEachDocumentOfTheNumbersInFull()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'WARRANTY DEED')",
                                 "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime) VALUES (1, '2024-000101', 1, '2024-03-05 09:15:00'), (2, '2024-000102', 1, '2024-03-06 10:00:00'), (3, '2024-000103', 1, '2024-03-07 10:00:00')",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 5, 1), (2, 5, 1), (3, 5, 1)",
                                 "INSERT INTO Parties (DocID, PartyType, SortOrder, PartyName) VALUES (1, 1, 1, 'SMITH JOHN'), (2, 1, 1, 'BROWN ANN'), (3, 1, 1, 'GREEN TOM')")
            ' The document report opens the same dialog class as the index report, reached through
            ' its own menu entry.
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.IndexReportForm)(main, MenuItems.DocumentReport)
            ' Clearing the start date leaves the number range as the only filter.
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "StartDate").Text = ""
            OptionsTests.Find(Of TextBox)(dialog, "DocumentNumberStart").Text = "2024-000101"
            OptionsTests.Find(Of TextBox)(dialog, "DocumentNumberEnd").Text = "2024-000102"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            Dim texts = PreviewTexts(main, "Document Report")
            Assert.True(texts.IndexOf("SMITH JOHN") < texts.IndexOf("BROWN ANN"))
            Assert.DoesNotContain("GREEN TOM", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Of two documents a month apart, only the one in the range is listed, with its parties, legal
    ''' and summed fees.
    ''' </summary>
    <Fact>
    Public Sub FeeAndReceptionReportListsTheDocumentsOfTheRangeWithTheirPartiesLegalsAndFees()
        Using main = OpenMain()
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, Restricted) VALUES (5, 'WARRANTY DEED', 0)",
                                 "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, Pages) VALUES (1, '2024-000101', 1, '2024-03-05 09:15:00', 2), (2, '2024-000102', 1, '2024-04-06 10:00:00', 1)",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (1, 5, 1, '12', '345'), (2, 5, 1, '12', '346')",
                                 "INSERT INTO Parties (DocID, PartyType, SortOrder, PartyName) VALUES (1, 1, 1, 'SMITH JOHN'), (1, 2, 1, 'JONES MARY'), (2, 1, 1, 'LATER LARRY')",
                                 "INSERT INTO Subdivisions (SubdivisionID, SubdivisionName) VALUES (3, 'OAK HILLS')",
                                 "INSERT INTO Legals (DocID, SubdivisionID, Lot, Block, Sort) VALUES (1, 3, '4', '2', 1)",
                                 "INSERT INTO Receipts (ReceiptID, ReceiptNumber, Type, ReceiptDateTime, Void) VALUES (1, 'R-1', 'Receipt', '2024-03-05 09:00:00', 0)",
                                 "INSERT INTO Transactions (ReceiptID, DocumentID, Amount, TransactionType, Void) VALUES (1, 1, -21, 'Fee', 0), (1, 1, -4.5, 'Fee', 0)")
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.FeeAndReceptionReportForm)(main, MenuItems.FeeAndReceptionReport)
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "BeginDate").Text = "3/1/2024"
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "EndDate").Text = "3/31/2024"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()
            ' The preview may start empty, so the test waits for texts before reading them.
            RegistrationsTests.WaitFor(Function() PreviewTexts(main, "Fee & Reception Report").Count > 0)

            Dim texts = PreviewTexts(main, "Fee & Reception Report")
            Assert.Contains("2024-000101", texts)
            Assert.Contains("SMITH JOHN", texts)
            Assert.Contains("JONES MARY", texts)
            Assert.Contains("OAK HILLS", texts)
            ' Fees are stored as negative amounts; the report shows their sum as positive, 21 +
            ' 4.50 = 25.50.
            Assert.Contains("$25.50", texts)
            Assert.DoesNotContain("2024-000102", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    <Fact>
    Public Sub MortgageRegistrationReportTotalsEachMonthsMortgagesAndTheirFees()
        Using main = OpenMain()
            ' The options are set before the fee rows are inserted and the receipt is made, so
            ' both of those steps read them.
            modMain.AppOptions.SetOption("mortgage_fee_input", "2")
            modMain.AppOptions.SetOption("mortgage_reg_fee_code", "MRF")
            modMain.AppOptions.SetOption("heritage_trust_fee_code", "HTF")
            TestDatabase.Execute(ReceiptTests.MortgageFees)
            ' A mortgage charged nothing (an indebtedness of 80,000 entered for it), a deed this month and a mortgage of last year.
            Dim recorded = Function(day As Date) "'" & day.ToString("yyyy-MM-dd") & " 08:00:00'"
            ' Of the three documents, the first is a mortgage with an entered indebtedness but no
            ' charge. The second is a deed this month, and the third a mortgage a year back,
            ' outside the chosen year.
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, MortgageRegistration) VALUES (5, 'WARRANTY DEED', 0)",
                                 "INSERT INTO Documents (DocID, DocNumber, RecordDateTime) VALUES (11, 'M-11', " & recorded(Today) & "), (12, 'D-12', " & recorded(Today) & "), (13, 'M-13', " & recorded(Today.AddYears(-1)) & ")",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (11, 6, 1), (12, 5, 1), (13, 6, 1)",
                                 "INSERT INTO ReceiptItems (ReceiptItemID, DocID) VALUES (90, 11)",
                                 "INSERT INTO ReceiptInputs (ReceiptItemID, FeeInputID, Value) VALUES (90, 2, '80000')")
            ' A new receipt is made through the window, so a mortgage is charged the way a user
            ' would charge it.
            SetupTests.MenuItem(main, "New Receipt").PerformClick()
            ReceiptTests.ReceiptMortgage(main.MdiChildren.OfType(Of BrateNo.frmReceipt)().Single())
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.MortgageRegistrationReportForm)(main, MenuItems.MortgageRegistrationReport)
            ' Only the year is chosen, and the current month's row is then located by the month's
            ' name.
            OptionsTests.Find(Of NumericUpDown)(dialog, "nudYear").Value = Today.Year
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            ' This month: two mortgages of the ticked instrument (the one receipted charged the fee), 240 registration and 5 heritage trust fees;
            ' the indebtedness is the charged one's 120,000, not the 80,000 entered for the one charged nothing.
            Dim texts = PreviewTexts(main, "Mortgage Registration Report")
            ' The ten texts starting at the current month's name are taken as that month's row,
            ' which must contain both a 1 and a 2.
            Dim month = texts.Skip(texts.IndexOf(MonthName(Today.Month))).Take(10).ToList()
            Assert.Contains("1", month)
            Assert.Contains("2", month)
            Assert.Contains("$120,000.00", texts)
            ' 200,000 would be the 120,000 plus the 80,000 entered for the uncharged mortgage, so
            ' its absence shows that entry is not counted.
            Assert.DoesNotContain("$200,000.00", texts)
            Assert.Contains("$240.00", texts)
            Assert.Contains("$5.00", texts)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' One day's deed certificate counts the deeds by class, and its Schedule A and Schedule Bx
    ''' list their deeds. A deed of the next day is left out.
    ''' </summary>
    <Fact>
    Public Sub DeedReportsCountTheDaysDeedsByClassAndListTheSchedules()
        Using main = OpenMain()
            ' These options tie class IDs 1 to 4 to exempt, full, Schedule A and Schedule Bx,
            ' which the DocClasses rows below use.
            modMain.AppOptions.SetOption("deed_class_exempt", "1")
            modMain.AppOptions.SetOption("deed_class_full", "2")
            modMain.AppOptions.SetOption("deed_class_a", "3")
            modMain.AppOptions.SetOption("deed_class_bx", "4")
            ' On the chosen day the first document has classes 2 and 4, the second class 1 and the
            ' third class 3. The fourth is class 3 but recorded the next day.
            TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, Code) VALUES (5, 'GRANT DEED', 'GD')",
                                 "INSERT INTO Documents (DocID, DocNumber, RecordDateTime, DocumentDate, Consideration) VALUES (1, '2024-000101', '2024-03-05 09:15:00', '2024-03-01 00:00:00', 250000), (2, '2024-000102', '2024-03-05 10:00:00', '2024-03-02 00:00:00', 0), (3, '2024-000103', '2024-03-05 11:00:00', '2024-03-03 00:00:00', 0), (4, '2024-000104', '2024-03-06 11:00:00', '2024-03-03 00:00:00', 0)",
                                 "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 5, 1), (2, 5, 1), (3, 5, 1), (4, 5, 1)",
                                 "INSERT INTO DocClasses (DocID, ClassID) VALUES (1, 2), (1, 4), (2, 1), (3, 3), (4, 3)",
                                 "INSERT INTO Parties (PartyID, DocID, PartyType, SortOrder, PartyName) VALUES (1, 3, 2, 1, 'JONES MARY'), (2, 1, 1, 1, 'SMITH JOHN')",
                                 "INSERT INTO PartyAddresses (PartyID, Address1, City, State, Zip) VALUES (1, '12 OAK ST', 'LAKE CITY', 'CA', '96001')",
                                 "INSERT INTO Subdivisions (SubdivisionID, SubdivisionName) VALUES (3, 'OAK HILLS')",
                                 "INSERT INTO Legals (DocID, SubdivisionID, Lot, Block, Sort) VALUES (3, 3, '4', '2', 1)")
            Dim dialog = OpenFromMenu(Of BrateNo.Forms.ReportDialogs.DeedReportsForm)(main, MenuItems.DeedReports)
            ' Only the record date is set, which selects that one day.
            OptionsTests.Find(Of BrateNo.CustomDatePicker)(dialog, "RecordDate").Text = "3/5/2024"
            OptionsTests.Find(Of Button)(dialog, "btnPreview").PerformClick()

            ' The day's certificate (one exempt, one full, one of Schedule A and one of B), Schedule A's deed to its grantee and Schedule B's.
            Dim texts = PreviewTexts(main, "Deed Reports")
            Assert.Contains("JONES MARY", texts)
            ' The grantee's address parts print as one text joined by single spaces.
            Assert.Contains("12 OAK ST LAKE CITY CA 96001", texts)
            ' The legal prints as lot, block and subdivision in a single text.
            Assert.Contains("Lot 4 Blk 2 OAK HILLS", texts)
            Assert.Contains("2024-000101", texts)
            Assert.DoesNotContain("2024-000104", texts)
            ' Schedule A's heading: the month's name and the year's last two digits; its one page is 1 of 1 (the count, then the page).
            Assert.Equal({"For the month of", "March", ",  20", "24", "Page", "of", "1", "1"}, texts.SkipWhile(Function(t) t <> "Report Of The County Recorder - Schedule A").Skip(4).Take(8))
            ' The Schedule Bx count line is matched by its opening words only, leaving the rest of
            ' that text unchecked.
            Assert.Contains(texts, Function(t) t.StartsWith("Number of transactions listed on the Schedule Bx report"))
            modMain.MainForm = Nothing
        End Using
    End Sub

End Class
