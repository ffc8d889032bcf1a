Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Business registrations and concealed pistol licences: found through their search bars' own
''' code, and the renewal notices made from what was found, on a fresh database.
''' </summary>
<Collection("modMain")>
Public Class RegistrationsTests

    ''' <summary>
    ''' Searches the whole control tree under owner, not just its direct children, and fails unless
    ''' exactly one control has that name and it is of type T.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        Return CType(owner.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>
    ''' Polls done every 20 ms for up to 20 seconds. DoEvents pumps the message loop so that search
    ''' results and handlers queued to the UI thread can arrive. On timeout it returns quietly, and
    ''' the assertion that follows reports the failure.
    ''' </summary>
    Friend Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim waited = Stopwatch.StartNew()
        While Not done() AndAlso waited.Elapsed.TotalSeconds < 20
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Three recorded documents of two instrument types; only the first type names a renewal format,
    ''' a definition of the designer's report type linked as the instrument type options save it.
    ''' </summary>
    Private Shared Sub AddDocumentsAndRenewalFormat(ByVal reportType As BrateNo.ReportDesigner.ReportTypeEnum, ByVal optionsReportType As BrateNo.Common.Enums.ReportTypes)
        ' The layout of a newly constructed definition. Its single quotes are doubled below so it
        ' fits inside the SQL string literal.
        Dim layout As String = New BrateNo.Classes.ReportDesigner.ReportDefinition().LayoutData
        ' Documents 1 and 3 carry type 501 and document 2 carries type 502. Document 3 is recorded
        ' a year earlier than the others. Definition 7 stores the designer's report type as its
        ' integer value.
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, Active) VALUES (501, 'RENEWABLE', 1)",
                "INSERT INTO Instruments (InstrumentID, Name, Active) VALUES (502, 'NO FORMAT', 1)",
                "INSERT INTO Documents (DocID, DocNumber, DocNumberPadded, RecordDateTime) VALUES (1, '101', '00000000000000000101', '2026-01-05 10:00:00')",
                "INSERT INTO Documents (DocID, DocNumber, DocNumberPadded, RecordDateTime) VALUES (2, '102', '00000000000000000102', '2026-01-06 10:00:00')",
                "INSERT INTO Documents (DocID, DocNumber, DocNumberPadded, RecordDateTime) VALUES (3, '103', '00000000000000000103', '2025-01-06 10:00:00')",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (1, 501, 1)",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (2, 502, 1)",
                "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (3, 501, 1)",
                "INSERT INTO ReportDefinitions (ReportDefinitionID, Name, ReportType, LayoutData) VALUES (7, 'Renewal Notice', " & CInt(reportType) & ", '" & layout.Replace("'", "''") & "')")
        ' Only type 501 is linked to definition 7. Type 502 has no renewal format, so whatever
        ' sits on document 2 ends up among the records without a format.
        Call New BrateNo.Services.InstrumentService(SqlConnectionString).UpdateInstrumentTypeReportDefinition(501, optionsReportType, 7)
    End Sub

    <Fact>
    Public Sub BusinessRegistrationSearchBarFindsTheRegistrationsByOwnerAndExpiryAndNoticesGoToThoseWithARenewalFormat()
        ' A fresh database is needed because the fixed IDs inserted below would collide with rows
        ' left by another test.
        SelectFreshDatabase()
        AddDocumentsAndRenewalFormat(BrateNo.ReportDesigner.ReportTypeEnum.BusinessRegistrationRenewal, BrateNo.Common.Enums.ReportTypes.BusinessRegistrationRenewal)
        ' Registration 12 has two owners and only Eva is a Larson. Registration 13 expired on
        ' 2025-12-31, before the date filter set below.
        TestDatabase.Execute("INSERT INTO BusinessRegistrations (BusinessRegistrationID, DocID, BusinessName, ExpirationDate) VALUES (11, 1, 'Larson Bakery', '2026-06-30 00:00:00')",
                "INSERT INTO BusinessRegistrations (BusinessRegistrationID, DocID, BusinessName, ExpirationDate) VALUES (12, 2, 'Larson Hardware', '2026-07-31 00:00:00')",
                "INSERT INTO BusinessRegistrations (BusinessRegistrationID, DocID, BusinessName, ExpirationDate) VALUES (13, 3, 'Larson Mill', '2025-12-31 00:00:00')",
                "INSERT INTO BusinessRegistrationOwners (BusinessRegistrationID, OwnerFirstName, OwnerLastName, Sort) VALUES (11, 'Anna', 'Larson', 1)",
                "INSERT INTO BusinessRegistrationOwners (BusinessRegistrationID, OwnerFirstName, OwnerLastName, Sort) VALUES (12, 'Carl', 'Berg', 1)",
                "INSERT INTO BusinessRegistrationOwners (BusinessRegistrationID, OwnerFirstName, OwnerLastName, Sort) VALUES (12, 'Eva', 'Larson', 2)",
                "INSERT INTO BusinessRegistrationOwners (BusinessRegistrationID, OwnerFirstName, OwnerLastName, Sort) VALUES (13, 'Nils', 'Larson', 1)")

        ' On the start page's Business Registrations page: any owner named Lars... whose registration
        ' expires from June on (the mill expired before), shown in the page's grid; then the bar's
        ' Generate Renewal Notices, its notices shown in the main window and logged as sent.
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Using main As New BrateNo.frmMain
            ' Registered so code that reaches the main window through modMain finds this form. It
            ' is cleared again before the Using block disposes the form.
            modMain.MainForm = main
            main.Show()
            Dim registrationsPage = Find(Of TabPage)(main.fStart, "BusinessRegistrationsPage")
            Find(Of TabControl)(main.fStart, "NavigationTabs").SelectedTab = registrationsPage
            ' Single over the page's direct Controls: the grid must be the only GridControl placed
            ' straight on the page.
            Dim grid = registrationsPage.Controls.OfType(Of DevExpress.XtraGrid.GridControl)().Single()
            Find(Of TextBox)(registrationsPage, "LastNameTextBox").Text = "Lars"
            ' "Lars" with Starts With matches every owner named Larson, so the date filter alone
            ' has to rule out the mill.
            Find(Of ComboBox)(registrationsPage, "LastNameSearchTypeComboBox").Text = "Starts With"
            ' From 2026-06-01: the bakery (June 30) and the hardware store (July 31) pass, while
            ' the mill (2025-12-31) does not.
            Find(Of BrateNo.CustomDatePicker)(registrationsPage, "ExpireDateFromDatePicker").Date = #6/1/2026#
            Find(Of Button)(registrationsPage, "SearchButton").PerformClick()
            ' The search completes asynchronously. The wait ends only once the grid holds a
            ' non-empty binding list, not merely when its data source changes.
            WaitFor(Function() TypeOf grid.DataSource Is BusinessRegistrationBindings AndAlso CType(grid.DataSource, BusinessRegistrationBindings).Count > 0)
            Dim found = CType(grid.DataSource, BusinessRegistrationBindings)
            Assert.Equal({"Larson Bakery", "Larson Hardware"}, found.Select(Function(r) r.BusinessName))
            ' The hardware store keeps only Eva, the owner who matched the search, and not Carl
            ' Berg, though both are its owners.
            Assert.Equal({"Eva"}, found(1).BindingOwners.Select(Function(o) o.OwnerFirstName))

            ' Set up before the click so that the Yes answer is ready when the generation action
            ' shows its prompt.
            DocumentFormTests.AnswerMessageBox("Yes")
            Dim actions = Find(Of DevExpress.XtraEditors.DropDownButton)(registrationsPage, "DropDownButtonGridActions")
            ' Item 0 of the grid actions menu is taken to be Generate Renewal Notices.
            CType(actions.DropDownControl, DevExpress.Utils.Menu.DXPopupMenu).Items(0).PerformClick()
            ' The event log row is the only signal the test has that generation has finished.
            WaitFor(Function() CInt(TestDatabase.Scalar("SELECT COUNT(*) FROM EventLog WHERE Title = 'Renewal Notice Generated'")) > 0)

            ' The bakery's type names a renewal format; the hardware store's is listed apart.
            Dim preview = main.MdiChildren.OfType(Of BrateNo.Forms.ReportDialogs.BusinessRegistrationRenewalNoticesPreview)().Single()
            Assert.Equal("Business Registration Renewals", preview.Text)
            ' Two pages are expected: the bakery's notice and the separate listing for the type
            ' without a format.
            Assert.Equal(2, Find(Of GrapeCity.ActiveReports.Viewer.Win.Viewer)(preview, "arView").Document.Pages.Count)
            ' Scalar returns a Long. The logged item is 1, the bakery's DocID, not its
            ' registration ID 11.
            Assert.Equal(1L, TestDatabase.Scalar("SELECT ItemID FROM EventLog WHERE Title = 'Renewal Notice Generated'"))
            modMain.MainForm = Nothing
        End Using
    End Sub

    <Fact>
    Public Sub ConcealedLicenseSearchBarFindsTheLicencesByNameAndStatusAndNoticesGoToThoseWithARenewalFormat()
        ' Status 1 is approved and status 4 is revoked, as the comment below states.
        SelectFreshDatabase()
        AddDocumentsAndRenewalFormat(BrateNo.ReportDesigner.ReportTypeEnum.ConcealedPistolLicenseRenewal, BrateNo.Common.Enums.ReportTypes.CPLRenewal)
        TestDatabase.Execute("INSERT INTO ConcealedPistolLicenses (ConcealedPistolLicenseId, DocID, FirstName, LastName, PermitNumber, Status, ExpirationDate) VALUES (21, 1, 'Anna', 'Larson', 'P-1', 1, '2026-06-30 00:00:00')",
                "INSERT INTO ConcealedPistolLicenses (ConcealedPistolLicenseId, DocID, FirstName, LastName, PermitNumber, Status, ExpirationDate) VALUES (22, 2, 'Eva', 'Larson', 'P-2', 1, '2026-07-31 00:00:00')",
                "INSERT INTO ConcealedPistolLicenses (ConcealedPistolLicenseId, DocID, FirstName, LastName, PermitNumber, Status, ExpirationDate) VALUES (23, 3, 'Nils', 'Larson', 'P-3', 4, '2026-06-30 00:00:00')")

        ' Approved licences of Larson: Nils's is revoked.
        Dim found As List(Of ConcealedPistolLicense) = Nothing
        ' The search bar is used on its own, outside any form. Its result arrives only through the
        ' FoundConcealedLicenses event.
        Using searchBar As New BrateNo.Controls.GridSearchControls.ConcealedLicenseSearchControl
            ' Empty result lists are ignored, so found stays Nothing until matches arrive, and
            ' WaitFor keeps polling until then.
            AddHandler searchBar.FoundConcealedLicenses, Sub(licenses, criteria) If licenses.Count > 0 Then found = licenses
            searchBar.ShowBar()
            ' Lower-case "larson" with Equals is expected to match the stored "Larson", so the
            ' comparison must ignore case.
            Find(Of TextBox)(searchBar, "LastNameTextBox").Text = "larson"
            Find(Of ComboBox)(searchBar, "LastNameSearchTypeComboBox").Text = "Equals"
            ' Status "1" drops licence 23, whose status is 4, even though its name matches.
            Find(Of ComboBox)(searchBar, "StatusComboBox").SelectedValue = "1"
            searchBar.StartSearch()
            WaitFor(Function() found IsNot Nothing)
        End Using
        Assert.Equal({"P-1", "P-2"}, found.Select(Function(l) l.PermitNumber))

        Dim completed As System.ComponentModel.RunWorkerCompletedEventArgs = Nothing
        ' The builder is handed the two approved licences found by the search bar.
        Dim builder As New BrateNo.Classes.Options.SqlBuilder.CPLRenewalReportBuilder(found)
        AddHandler builder.ProcessComplete, Sub(sender, e) completed = e
        ' No wait follows, so ProcessComplete must have been raised by the time Start returns.
        ' Otherwise completed is still Nothing when it is read below.
        builder.Start()

        Dim notices = Assert.IsType(Of BrateNo.Classes.ReportDesigner.Reports.RunCPLNoticesAsyncArgs)(completed.Result)
        ' Only licence 21 is included: its document 1 has type 501, which is linked to definition
        ' 7. Licence 22 sits on document 2, whose type 502 has no format.
        Assert.Equal({21}, notices.ConcealedPistolLicensesIncludedInReport.Select(Function(l) l.ConcealedPistolLicenseId))
        Dim noticeData = CType(notices.ReportsToRun(0).DataSource, List(Of BrateNo.Common.Reports.POCO.CPLRenewalReportItem))
        Assert.Equal("P-1", noticeData.Single().PermitNumber)
        ' The second report is the listing of instrument types that lack a renewal definition,
        ' which is where licence 22 goes.
        Assert.IsType(Of BrateNo.Reports.InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition)(notices.ReportsToRun(1))
    End Sub

End Class
