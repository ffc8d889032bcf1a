Imports System.Data
Imports System.IO
Imports GrapeCity.ActiveReports.SectionReportModel
Imports Xunit

''' <summary>
''' The program's reports as the report dialogs run them: a report over the rows its dialog fetched,
''' run into pages for the preview.
''' </summary>
<Collection("modMain")>
Public Class ReportsTests

    ''' <summary>
    ''' Returns the text of the named control in a section, cast with DirectCast, so it only fits
    ''' controls the layout defines as Label; the sales report's detail, group and page header
    ''' fields are read this way.
    ''' </summary>
    Private Shared Function TextOf(ByVal section As Section, ByVal control As String) As String
        Return DirectCast(section.Controls(control), Label).Text
    End Function

    ''' <summary>
    ''' Values are captured in each section's BeforePrint, as the report fills them, rather than
    ''' after Run, when the controls would hold only what the last record set.
    ''' </summary>
    <Fact>
    Public Sub SalesReportListsEachSaleUnderItsJurisdictionBelowTheCountyHeader()
        SelectFreshDatabase()
        ' The county name is an app option, which the page header shows in lblCountyName (asserted
        ' below).
        modMain.AppOptions.SetOption("county_name", "Lake County")

        ' The rows frmSalesReport hands the report, ordered by jurisdiction.
        Dim sales As New DataTable
        sales.Columns.Add("JurisdictionName")
        sales.Columns.Add("DocNumber")
        ' Date and Decimal columns give the report typed values to format, so 1/9/2024 2:10 PM
        ' prints as 01/09/2024 and 89500.5 as $89,500.50 (asserted below).
        sales.Columns.Add("RecordDateTime", GetType(Date))
        sales.Columns.Add("Consideration", GetType(Decimal))
        sales.Columns.Add("Instrument")
        ' These text columns include Range, which feeds txtRge: "10W" on the second row and empty
        ' on the others.
        For Each c In {"GrantorX", "GranteeX", "SubdivX", "LotSec", "BlkTown", "Range"}
            sales.Columns.Add(c)
        Next
        ' The two Ada Township rows are adjacent, so their jurisdiction group header prints once
        ' for both.
        sales.Rows.Add("Ada Township", "2024-00017", #1/5/2024 9:30:00 AM#, 125000D, "WARRANTY DEED", "SMITH, JOHN", "JONES, MARY", "OAK HILLS", "4", "2", "")
        sales.Rows.Add("Ada Township", "2024-00023", #1/9/2024 2:10:00 PM#, 89500.5D, "QUIT CLAIM DEED", "BROWN, ANN", "GREEN, TOM", "", "12", "6N", "10W")
        sales.Rows.Add("Lowell", "2024-00031", #1/12/2024 11:00:00 AM#, 240000D, "WARRANTY DEED", "WHITE, JIM", "BLACK, SUE", "RIVER BEND", "7", "1", "")

        ' CriteriaString ends up in the page header's lblCriteria, as asserted below.
        Dim report As New BrateNo.rptSales With {.CriteriaString = "Recorded 1/1/2024 - 1/31/2024"}
        report.DataSource = sales
        Dim detail = report.Sections("Detail1")
        Dim group = report.Sections("GroupHeader1")
        Dim printed As New List(Of String)
        Dim jurisdictions As New List(Of String)
        ' Fires once per detail record; an empty txtRge still leaves a trailing "|" after the
        ' grantor, which the expected strings keep.
        AddHandler detail.BeforePrint, Sub() printed.Add(String.Join("|", TextOf(detail, "txtDocNumber"), TextOf(detail, "txtRecDate"), TextOf(detail, "txtConsideration"), TextOf(detail, "txtGrantor"), TextOf(detail, "txtRge")))
        ' Fires at each new jurisdiction group: twice for these three rows.
        AddHandler group.BeforePrint, Sub() jurisdictions.Add(TextOf(group, "txtJurisdiction"))

        ' The handlers above run during Run, before it returns.
        report.Run()

        ' Ada Township appears once although it has two sales, then Lowell.
        Assert.Equal({"Ada Township", "Lowell"}, jurisdictions)
        Assert.Equal({"2024-00017|01/05/2024|$125,000.00|SMITH, JOHN|",
                      "2024-00023|01/09/2024|$89,500.50|BROWN, ANN|10W",
                      "2024-00031|01/12/2024|$240,000.00|WHITE, JIM|"}, printed)
        Dim header = report.Sections("PageHeader1")
        Assert.Equal("Lake County", TextOf(header, "lblCountyName"))
        Assert.Equal("Recorded 1/1/2024 - 1/31/2024", TextOf(header, "lblCriteria"))
        ' Three sales fit on a single page.
        Assert.Equal(1, report.Document.Pages.Count)
    End Sub

    ''' <summary>
    ''' A receipt with its fees charged on revenue accounts (stored negative, as the receipt window
    ''' saves them) and its payment.
    ''' </summary>
    Friend Shared Sub AddReceipt(connectionString As String, number As String, receiptDate As Date, paymentType As String, voided As Boolean, ParamArray fees() As Tuple(Of Integer, Decimal))
        ' The receipt is saved on its own first so that its ReceiptId exists before the
        ' transaction rows point to it.
        Using context As New BrateNo.DataAccess.Data.BrateNoDataContext(connectionString)
            Dim receipt As New BrateNo.Common.Entities.ReceiptEntity With {.ReceiptNumber = number, .Type = "Receipt", .CustomerName = "ACME TITLE", .ReceiptDateTime = receiptDate,
                                                                           .CreateDateTime = receiptDate, .LastModDateTime = receiptDate, .CashDrawerId = 0, .UserId = 1, .Void = voided}
            context.ReceiptEntities.Add(receipt)
            context.SaveChanges()
            For Each fee In fees
                ' Each fee becomes a Charge line on its account with the amount negated: a fee of
                ' (account, 25) is stored as -25.
                context.TransactionEntities.Add(New BrateNo.Common.Entities.TransactionEntity With {.ReceiptId = receipt.ReceiptId, .AccountId = fee.Item1, .Amount = -fee.Item2, .TransactionType = "Document", .PaymentType = "Charge", .Void = False})
            Next
            ' The payment line carries the positive total of the fees under the given payment
            ' type, e.g. 25 + 10.5 = 35.5 for R-1001; with no fees the sum is 0.
            context.TransactionEntities.Add(New BrateNo.Common.Entities.TransactionEntity With {.ReceiptId = receipt.ReceiptId, .Amount = fees.Sum(Function(fee) fee.Item2), .TransactionType = "Payment", .PaymentType = paymentType, .Void = False})
            context.SaveChanges()
        End Using
    End Sub

    <Fact>
    Public Sub TheRevenueSummaryTotalsTheFeesOfTheReceiptsInTheRangeByAccountGroup()
        Dim connectionString = TestDatabase.Create()
        ' Two account groups; the fees below are totalled per group.
        Dim recording As New BrateNo.Common.Entities.AccountGroupEntity With {.ReportName = "Recording", .Description = "Recording fees", .Sort = 1}
        Dim state As New BrateNo.Common.Entities.AccountGroupEntity With {.ReportName = "State", .Description = "State fees", .Sort = 2}
        Dim recordingFee, surcharge, stateTax As BrateNo.Common.Entities.AccountEntity
        Using context As New BrateNo.DataAccess.Data.BrateNoDataContext(connectionString)
            context.AccountGroupEntities.Add(recording)
            context.AccountGroupEntities.Add(state)
            ' Saving the groups first assigns their Ids, which the accounts' GroupId values need.
            context.SaveChanges()
            ' Add returns the entity it tracks; its AccountId is filled by the SaveChanges that
            ' follows and is read when the receipts are added.
            recordingFee = context.AccountEntities.Add(New BrateNo.Common.Entities.AccountEntity With {.Name = "Recording Fee", .GroupId = recording.Id})
            surcharge = context.AccountEntities.Add(New BrateNo.Common.Entities.AccountEntity With {.Name = "Surcharge", .GroupId = recording.Id})
            stateTax = context.AccountEntities.Add(New BrateNo.Common.Entities.AccountEntity With {.Name = "State Tax", .GroupId = state.Id})
            context.SaveChanges()
        End Using
        ' R-1001 and R-1002 fall on 3/4 and R-1003 on 3/5, all inside the criteria's 3/4 to 3/6
        ' range. R-1004 is voided and R-1005 falls after the range.
        AddReceipt(connectionString, "R-1001", #3/4/2024 9:00:00 AM#, "Cash", False, Tuple.Create(recordingFee.AccountId, 25D), Tuple.Create(stateTax.AccountId, 10.5D))
        AddReceipt(connectionString, "R-1002", #3/4/2024 2:30:00 PM#, "Check", False, Tuple.Create(recordingFee.AccountId, 40D), Tuple.Create(surcharge.AccountId, 2D))
        AddReceipt(connectionString, "R-1003", #3/5/2024 10:00:00 AM#, "Charge", False, Tuple.Create(stateTax.AccountId, 7D))
        AddReceipt(connectionString, "R-1004", #3/5/2024 11:00:00 AM#, "Cash", True, Tuple.Create(recordingFee.AccountId, 99D))
        AddReceipt(connectionString, "R-1005", #3/9/2024 11:00:00 AM#, "Cash", False, Tuple.Create(recordingFee.AccountId, 500D))
        Dim service As New BrateNo.Services.ReportsService(connectionString)
        Dim criteria As New BrateNo.Common.Reports.Criteria.RevenueSummaryReportCriteria(Of BrateNo.Common.Reports.POCO.RevenueSummaryReportItem) With {
            .BeginDate = #3/4/2024#, .EndDate = #3/6/2024#}

        Dim rows = service.GetRevenueSummaryReportData(criteria)

        ' Recording group: 25 + 40 + 2 = 67. The fees were stored negative, yet ReceiptTotal comes
        ' out positive.
        Assert.Equal(67D, rows.Where(Function(row) row.AccountGroupId = recording.Id).Sum(Function(row) row.ReceiptTotal))
        ' State group: 10.5 (R-1001) + 7 (R-1003) = 17.5.
        Assert.Equal(17.5D, rows.Where(Function(row) row.AccountGroupId = state.Id).Sum(Function(row) row.ReceiptTotal))
        ' Compared with a midnight date, ReceiptDay holds only the day: 25 + 10.5 + 40 + 2 = 77.5
        ' for 3/4.
        Assert.Equal(77.5D, rows.Where(Function(row) row.ReceiptDay = #3/4/2024#).Sum(Function(row) row.ReceiptTotal))
        ' The voided receipt and the one dated after EndDate contribute no rows.
        Assert.DoesNotContain(rows, Function(row) row.ReceiptNumber = "R-1004" OrElse row.ReceiptNumber = "R-1005")

        ' Cash basis leaves out what was charged.
        criteria.CashBasis = True
        ' R-1003 was paid by "Charge", so its 7 drops out: 67 + 17.5 - 7 = 77.5.
        Assert.Equal(77.5D, service.GetRevenueSummaryReportData(criteria).Sum(Function(row) row.ReceiptTotal))
    End Sub

    ''' <summary>
    ''' A recorded document of an instrument made for it, with a birth or death record.
    ''' </summary>
    Private Shared Function AddVitalRecord(connectionString As String, number As String, recorded As Date, recordType As String, firstName As String, lastName As String,
                                           birthDate As Date, Optional deathDate As Date? = Nothing) As Integer
        Using context As New BrateNo.DataAccess.Data.BrateNoDataContext(connectionString)
            ' Each record gets its own instrument: "Birth" gives the name "BIRTH RECORD" and a
            ' code such as "B2024-B-0002".
            Dim instrument As New BrateNo.Common.Entities.InstrumentEntity With {.Name = recordType.ToUpper() & " RECORD", .Code = recordType.Substring(0, 1) & number}
            context.InstrumentEntities.Add(instrument)
            Dim document As New BrateNo.Common.Entities.DocumentEntity With {.DocumentNumber = number, .DepartmentId = 1, .DateRecorded = recorded}
            context.DocumentEntities.Add(document)
            ' This save assigns the DocumentId and InstrumentId that the link row and the vital
            ' record below refer to.
            context.SaveChanges()
            context.DocumentInstrumentEntities.Add(New BrateNo.Common.Entities.DocumentInstrumentEntity With {.DocumentId = document.DocumentId, .InstrumentId = instrument.InstrumentId, .IsPrimary = True})
            ' The mother is "MOTHER " plus the last name and the place of death is "LAKE CITY" for
            ' every record; births pass no death date, so DeathDate stays Nothing.
            context.BirthAndDeathEntities.Add(New BrateNo.Common.Entities.BirthAndDeathEntity With {.DocumentID = document.DocumentId, .RecordType = recordType, .FirstName = firstName, .LastName = lastName,
                                                                                                   .BirthDate = birthDate, .DeathDate = deathDate, .Mother = "MOTHER " & lastName, .PlaceOfDeath = "LAKE CITY",
                                                                                                   .SurvivingSpouseName = ""})
            context.SaveChanges()
            Return document.DocumentId
        End Using
    End Function

    <Fact>
    Public Sub TheBirthAndDeathRecordsReportListsTheRecordsOfItsTypeAndDatesInTheOrderAsked()
        Dim connectionString = TestDatabase.Create()
        ' Two births and one death are recorded in February 2024; the 2023 birth is recorded
        ' before RecordDateFrom and is left out.
        AddVitalRecord(connectionString, "2024-B-0002", #2/1/2024#, "Birth", "ANN", "YOUNG", #1/20/2024#)
        AddVitalRecord(connectionString, "2024-B-0001", #2/3/2024#, "Birth", "BOB", "ADAMS", #1/25/2024#)
        AddVitalRecord(connectionString, "2024-D-0001", #2/2/2024#, "Death", "CARL", "MILLS", #5/5/1940#, #1/30/2024#)
        AddVitalRecord(connectionString, "2023-B-0099", #12/1/2023#, "Birth", "DORA", "BAKER", #11/20/2023#)
        Dim service As New BrateNo.Services.ReportsService(connectionString)
        Dim criteria As New BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria With {
            .RecordType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.RecordTypes.BirthOnly,
            .RecordDateFrom = #1/1/2024#, .RecordDateTo = #2/29/2024#,
            .SortType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.SortTypes.LastNameAlphabetical}

        Dim births = service.GetBirthDeathRecords(criteria)

        ' ADAMS comes before YOUNG by last name even though YOUNG was recorded first.
        Assert.Equal({"ADAMS", "YOUNG"}, births.Select(Function(record) record.LastName))
        ' IsBirth is a numeric flag, 1 for a birth.
        Assert.All(births, Sub(record) Assert.Equal(1, record.IsBirth))
        ' For a birth, DetailField1 holds the mother; FullName is the first name followed by the
        ' last name.
        Assert.Equal("MOTHER YOUNG", births.Last().DetailField1)
        Assert.Equal("ANN YOUNG", births.Last().FullName)

        criteria.RecordType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.RecordTypes.Both
        criteria.SortType = BrateNo.Common.ReportCriteriaForms.BirthDeathRecordsReportCriteria.SortTypes.DocumentNumber
        Dim all = service.GetBirthDeathRecords(criteria)
        ' Sorted by document number, the births come before the death.
        Assert.Equal({"2024-B-0001", "2024-B-0002", "2024-D-0001"}, all.Select(Function(record) record.DocumentNumber))
        ' For a death, DetailField1 holds the place of death.
        Assert.Equal("LAKE CITY", all.Single(Function(record) record.IsDeath = 1).DetailField1)

        criteria.DeathDateFrom = #1/1/2024#
        ' With a death date lower bound, the births (which have no death date) drop out and only
        ' the death remains.
        Assert.Equal({"2024-D-0001"}, service.GetBirthDeathRecords(criteria).Select(Function(record) record.DocumentNumber))
    End Sub

    <Fact>
    Public Sub ABusinessRegistrationPrintsWithItsFirstOwnerAndTheOtherOwnersListedBelow()
        Dim connectionString = TestDatabase.Create()
        Dim registrationId As Integer
        Using context As New BrateNo.DataAccess.Data.BrateNoDataContext(connectionString)
            Dim instrument As New BrateNo.Common.Entities.InstrumentEntity With {.Name = "ASSUMED NAME", .Code = "AN"}
            context.InstrumentEntities.Add(instrument)
            Dim document As New BrateNo.Common.Entities.DocumentEntity With {.DocumentNumber = "2024-000077", .DepartmentId = 1, .DateRecorded = #4/2/2024#}
            context.DocumentEntities.Add(document)
            ' The instrument and document Ids must exist before the link and registration rows
            ' refer to them.
            context.SaveChanges()
            context.DocumentInstrumentEntities.Add(New BrateNo.Common.Entities.DocumentInstrumentEntity With {.DocumentId = document.DocumentId, .InstrumentId = instrument.InstrumentId, .IsPrimary = True})
            Dim registration As New BrateNo.Common.Entities.BusinessRegistrationEntity With {.DocumentID = document.DocumentId, .BusinessName = "LAKESIDE BAIT", .BusinessType = "Sole Proprietor",
                                                                                            .BusinessCity = "LAKE CITY", .ExpirationDate = #4/2/2029#}
            context.BusinessRegistrationEntities.Add(registration)
            context.SaveChanges()
            ' SaveChanges has assigned the registration's Id; the owner rows below need it.
            registrationId = registration.BusinessRegistrationID
            ' The owner with Sort 1 becomes the first owner. Only that owner has a city.
            context.BusinessRegistrationOwnerEntities.Add(New BrateNo.Common.Entities.BusinessRegistrationOwnerEntity With {.BusinessRegistrationID = registrationId, .OwnerFirstName = "JANE", .OwnerLastName = "DOE", .OwnerCity = "LAKE CITY", .Sort = 1})
            context.BusinessRegistrationOwnerEntities.Add(New BrateNo.Common.Entities.BusinessRegistrationOwnerEntity With {.BusinessRegistrationID = registrationId, .OwnerFirstName = "JOHN", .OwnerLastName = "DOE", .Sort = 2})
            context.SaveChanges()
        End Using

        Dim item = New BrateNo.Services.ReportsService(connectionString).GetBusinessRegistrationReportItem(registrationId)

        Assert.Equal("2024-000077", item.DocumentNumber)
        Assert.Equal("ASSUMED NAME", item.InstrumentName)
        Assert.Equal("LAKESIDE BAIT", item.BusinessName)
        ' The expiration date comes back as text in the current culture's short date format.
        Assert.Equal(#4/2/2029#.ToShortDateString(), item.ExpirationDate)
        ' With no dissolution date, the field is an empty string rather than Nothing.
        Assert.Equal("", item.DissolutionDate)
        Assert.Equal("LAKE CITY", item.FirstOwnerCity)
        ' Only checks that the first name appears in the full name, leaving its exact form open.
        Assert.Contains("JANE", item.FirstOwnerFullName)
        ' Owners holds the remaining owners, not the first.
        Assert.Equal({"JOHN"}, item.Owners.Select(Function(owner) owner.OwnerFirstName))
    End Sub

    <Fact>
    Public Sub BirthAndDeathReportPreviewOpensInTheMainWindowAndCountsItsRecords()
        Using main = ReportWindowsTests.OpenMain()
            ' The records go into the database named by modMain.SqlConnectionString, the one the
            ' open main window reads.
            AddVitalRecord(modMain.SqlConnectionString, "2024-B-0001", #2/1/2024#, "Birth", "ANN", "YOUNG", #1/20/2024#)
            AddVitalRecord(modMain.SqlConnectionString, "2024-D-0001", #2/2/2024#, "Death", "CARL", "MILLS", #5/5/1940#, #1/30/2024#)
            SetupTests.MenuItem(main, "Birth and Death Report").PerformClick()
            ' Single fails if the menu click opened no criteria dialog or more than one.
            Dim criteria = System.Windows.Forms.Application.OpenForms.OfType(Of BrateNo.Forms.ReportDialogs.BirthDeathRecordReportCriteriaForm)().Single()
            ' "Both" brings in the birth and the death.
            OptionsTests.Find(Of System.Windows.Forms.RadioButton)(criteria, "BothRadioButton").Checked = True
            CType(criteria.Controls.Find("PreviewButton", True).Single(), System.Windows.Forms.Button).PerformClick()
            ' The preview opens as an MDI child of the main window.
            Dim preview = main.MdiChildren.OfType(Of BrateNo.frmPreview)().Single()

            ' Its two records, counted under them, and no "No Results Found" above them.
            RegistrationsTests.WaitFor(Function() ReportWindowsTests.PreviewTexts(main, preview.Text).Count > 0)
            Dim texts = ReportWindowsTests.PreviewTexts(main, preview.Text)
            Assert.Contains("2024-D-0001", texts)
            Assert.DoesNotContain("No Results Found", texts)
            ' The last numeric text on the page is the record count: one birth plus one death.
            Assert.Equal("2", texts.Last(Function(t) IsNumeric(t)))
        End Using
    End Sub

    <Fact>
    Public Sub TheDocumentReportShowsADocumentWithNoInstrumentAndItsCollateralAsTyped()
        SelectFreshDatabase()
        ' The document is inserted with no instrument row. The doubled quote stores O'BRIEN.
        TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime) VALUES (60, '2024-000060', 1, '2024-03-04')",
                             "INSERT INTO Collateral (DocID, Year, Make, Notes) VALUES (60, '2019', 'FORD', 'O''BRIEN TRAILER')")
        Dim report As New BrateNo.rptDocument

        ' Loads the document by DocID 60 and fills the report's controls.
        report.PrepareReport(60)

        Dim detail = report.Sections("Detail")
        Assert.Equal("2024-000060", TextOf(detail, "lblDocNum"))
        ' Year, make and notes are joined with single spaces; Trim drops any padding around them.
        Assert.Equal("2019 FORD O'BRIEN TRAILER", DirectCast(detail.Controls("txtCollateral"), TextBox).Text.Trim())
    End Sub

    <Fact>
    Public Sub ScheduleBWrapsALegalWithNoSpaceInALineAtTheLineEnd()
        SelectFreshDatabase()
        ' With "[legal]" as the legal format, the text box is expected to hold the legal text
        ' alone.
        modMain.AppOptions.SetOption("deed_class_bx", "1")
        modMain.AppOptions.SetOption("bxLegalFormat", "[legal]")
        ' The first 61 characters end in "E-" and contain no space, so a 61-character line cannot
        ' break at a space.
        Dim legal = "PT-NE1/4-SW1/4-SEC12-T45N-R3W-COMM-AT-SW-COR-TH-N-200FT-TH-E-300FT TO BEG"
        TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime) VALUES (70, '2024-000070', 1, '2024-03-04')",
                             "INSERT INTO Legals (DocID, Legal, Sort) VALUES (70, '" & legal & "', 1)")
        Dim documents As New DataTable
        documents.Columns.Add("DocID", GetType(Integer))
        documents.Rows.Add(70)
        ' The report runs once per DocID row in the table; dtRecordDate is set directly on the
        ' report.
        Dim report As New BrateNo.rptScheduleBx With {.DataSource = documents, .dtRecordDate = #3/4/2024#}
        Dim detail = report.Sections("Detail1")
        Dim printed As String = Nothing
        AddHandler detail.BeforePrint, Sub() printed = DirectCast(detail.Controls("txtLegalsAll"), TextBox).Text

        report.Run()

        ' Line one is cut hard at 61 characters, and the rest, "300FT TO BEG" (12 characters), is
        ' padded to 61: 122 characters, with no line break between the two lines.
        Assert.Equal(legal.Substring(0, 61) & "300FT TO BEG".PadRight(61), printed)
    End Sub

    <Fact>
    Public Sub AReceiptLayoutsDetailLineIsDrawnWithinTheMarginsAsAnyOtherLineIs()
        ' The same line at the Details section's top, either as a line of the layout or as the
        ' section's line, on a white background drawn from the margins on; every section gets one record.
        Dim pdf = Function(inDetails As Boolean)
                      ' Margins of 100 in both directions with a 200 by 200 bitmap; the white fill
                      ' below makes the background identical between the two runs.
                      Dim layout As New BrateNo.CustomLayouts.ReceiptLayout With {.Height = 300, .LeftMargin = 100, .TopMargin = 100, .Background = New System.Drawing.Bitmap(200, 200)}
                      Using g = System.Drawing.Graphics.FromImage(layout.Background)
                          g.Clear(System.Drawing.Color.White)
                      End Using
                      Dim line As New BrateNo.CustomLayouts.CustomLayoutItem With {.Text = "RECEIPT", .Size = New System.Drawing.Size(200, 50)}
                      If inDetails Then
                          ' Added to the Details sub-section, the item's location stays at its
                          ' default of (0, 0), relative to that section.
                          layout.SubSections(0).Items.Add(line)
                      Else
                          ' Added as a top-level item, it is placed explicitly at the Details
                          ' section's Top, so both variants should land in the same place.
                          line.Location = New System.Drawing.Point(0, layout.SubSections(0).Top)
                          layout.LayoutItems.Add(line)
                      End If
                      ' Every named section gets a table with one empty row, so each section is
                      ' printed exactly once.
                      AddHandler layout.DataBinding, Sub(name As String, ByRef data As BrateNo.CustomLayouts.LayoutDataTable) data = New BrateNo.CustomLayouts.LayoutDataTable From {New BrateNo.CustomLayouts.LayoutDataRow}
                      ' The print document is created as a MemoryStream; its bytes are compared
                      ' whole.
                      Return CType(layout.CreatePrintDocument("Receipt"), MemoryStream).ToArray()
                  End Function

        ' Identical bytes show that a sub-section item gets the same margin and section offset as
        ' a top-level line at that spot.
        Assert.Equal(pdf(False), pdf(True))
    End Sub

End Class
