Imports System.IO
Imports CSA.Titles.Domain
Imports Xunit

''' <summary>Vehicle titles and their liens as the title form saves and reads them, on a fresh database.</summary>
<Collection("modMain")>
Public Class TitlesTests

    ''' <summary>
    ''' Saves a new title with one lien, reads it back, then updates and deletes the lien. It starts
    ''' from a new, empty database, so the asserted values and the single lien cannot come from
    ''' other tests.
    ''' </summary>
    <Fact>
    Public Sub TitleWithALienIsSavedAndReadBackWithItsLien()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()

        ' As TitleForm.NewTitle and a lien added on the form.
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Watercraft, .Number = "T-100", .VIN = "1HGCM82633A004352", .OwnerName = "Ann Lee", .IssuedBy = 7, .IssueDate = New Date(2026, 3, 2)}
        ' A lien added to a title that has not been saved yet; the title stays in the Added state
        ' until the save.
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "First Bank", .Amount = 1500D, .Line1 = "First Bank", .Pages = 2})
        Assert.Equal(DomainObjectStates.Added, title.ObjectState)
        ' Save writes the title and its lien together. The lines below use title.ID to read the
        ' title back, so they depend on Save filling in that ID.
        repo.Titles.Save(title)

        ' The title read back is Unchanged, and Status and RecheckVinProtected hold values the
        ' title was never given, so they come from the store.
        Dim stored = repo.Titles.GetByID(title.ID)
        Assert.Equal(DomainObjectStates.Unchanged, stored.ObjectState)
        Assert.Equal(TitleTypes.Watercraft, stored.TitleType)
        Assert.Equal("Ann Lee", stored.OwnerName)
        Assert.Equal("Active", stored.Status)
        Assert.False(stored.RecheckVinProtected)
        ' Reading a title does not fetch its liens; they arrive only when TitleLiens.Load is
        ' called.
        Assert.False(stored.TitleLiens.IsLoaded)
        stored.TitleLiens.Load()
        Dim lien = stored.TitleLiens.Single()
        Assert.Equal("First Bank", lien.LienHolder)
        Assert.Equal(1500D, lien.Amount)
        ' The lien's Number was never set, so the read-back lien takes the number of its title.
        Assert.Equal("T-100", lien.Number)
        Assert.Equal(EntityState.Unchanged, lien.EntityState)
        ' GetMostRecentLien is called with the title's IssuedBy value and finds this lien, the
        ' only one in the database.
        Assert.Equal(lien.ID, repo.Liens.GetMostRecentLien(7).ID)

        ' A released lien is written back; a deleted one is gone.
        lien.Released = True
        ' The change to the loaded lien is saved through the title, not through a separate lien
        ' call.
        repo.Titles.Save(stored)
        Assert.True(repo.Titles.GetByID(title.ID).Liens.Single().Released)
        ' DeleteLien removes the lien's row at once, so a fresh read of the title finds no liens.
        repo.Titles.DeleteLien(lien)
        Assert.Empty(repo.Titles.GetByID(title.ID).Liens)
    End Sub

    ''' <summary>
    ''' Runs the validator on an unsaved title that has no owner and uses the VIN of an already
    ''' stored title, then runs it again after both are fixed.
    ''' </summary>
    <Fact>
    Public Sub ValidatorReportsMissingRequiredFieldsAsCriticalAndAnActiveVinAsAWarning()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()
        ' The stored title gets VIN300 and no status. The first test shows a stored title reads
        ' back as Active, so this VIN counts as being on an active title.
        repo.Titles.Save(New BrateNo.Title With {.Number = "T-300", .VIN = "VIN300"})
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .VIN = "VIN300", .IssueDate = Today}

        ' Only three checks are switched on. The issue date is set, so the one missing-field error
        ' expected is the owner's name.
        Dim v As New CSA.Titles.Validation.TitleValidator(title) With {.RequireOwnerName = True, .RequireIssueDate = True, .WarnIfVinActive = True}
        Assert.False(v.Validate())
        ' The expected order puts the missing owner first, as critical, and the active VIN last,
        ' as a non-critical warning.
        Assert.Equal({"Please enter the owner's name.|True", "The VIN is on active title # T-300.|False"}, v.Errors.Select(Function(e) e.Message & "|" & e.IsCritical))

        ' The validator keeps a reference to the title, so changing the title and calling Validate
        ' again checks the new values.
        title.OwnerName = "Ann Lee"
        title.VIN = "VIN301"
        Assert.True(v.Validate())
    End Sub

    ''' <summary>
    ''' Saves a title with one open lien and one released lien, then makes a transfer of it and
    ''' checks what the transfer carries over.
    ''' </summary>
    <Fact>
    Public Sub TransferCarriesTheVehicleAndItsUnreleasedLiensToTheNewOwner()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-200", .VIN = "VIN200", .OwnerName = "Old Owner", .IssuedBy = 7}
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Kept Bank"})
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Paid Bank", .Released = True})
        repo.Titles.Save(title)

        ' The transfer is built from a fresh read of the saved title, not from the object that was
        ' saved.
        Dim transfer = repo.Titles.CreateTransfer(repo.Titles.GetByID(title.ID))

        Assert.Equal(DomainObjectStates.Terminated, transfer.ObjectState)
        Assert.Equal("T-200", transfer.PriorTitleNumber)
        Assert.Equal("VIN200", transfer.VIN)
        ' The old owner's name is not copied, and the released lien is dropped, which leaves
        ' exactly one lien.
        Assert.Null(transfer.OwnerName)
        Assert.Equal("Kept Bank", transfer.TitleLiens.Single().LienHolder)
    End Sub

    ''' <summary>
    ''' Lists titles by the document that recorded their liens, terminates one lien, and checks the
    ''' lien, the listing and the event log.
    ''' </summary>
    <Fact>
    Public Sub LiensRecordedByADocumentAreListedUntilTheirTerminationReleasesThem()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-400", .VIN = "VIN400", .OwnerName = "Bo Park", .Make1 = "FORD", .Year = 2013}
        ' Three liens: two on document 41 (one open, one released) and one open lien on document
        ' 42. A query for 41 should therefore return only the open lien.
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Credit Union", .Line1 = "Credit Union", .Amount = 9000D, .DocID = 41})
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Old Bank", .DocID = 41, .Released = True})
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Other Bank", .DocID = 42})
        repo.Titles.Save(title)

        ' The service opens its own connection from SqlConnectionString, apart from the
        ' repository.
        Dim service As New BrateNo.Services.TitlesService(SqlConnectionString)
        Dim open = service.GetTitlesWithUnreleasedLiensByDocumentID(41).Single()
        ' YearMake joins the year and the make with a slash, so 2013 and FORD give "2013/FORD".
        Assert.Equal({"T-400", "VIN400", "2013/FORD", "Bo Park", "Credit Union", "Credit Union"}, {open.TitleNumber, open.Vin, open.YearMake, open.Owner, open.LienHolderInformation, open.Line1Info})
        Assert.Equal(9000D, open.Amount)

        ' One lien, identified by the lien and title IDs from the listing, is terminated under
        ' document 77, with a user ID and a workstation name.
        service.TerminateAndReleaseLiens(New BrateNo.Common.Arguments.LienTerminationArguments With {
            .Liens = New List(Of BrateNo.Common.POCO.LienTermination) From {New BrateNo.Common.POCO.LienTermination With {.LienId = open.LienId, .TitleId = open.TitleId}},
            .TerminationDocumentId = 77, .UserId = 1, .Workstation = "WS1"})

        ' After the termination, document 41 has no open liens, while the open lien on document 42
        ' is still listed.
        Assert.Empty(service.GetTitlesWithUnreleasedLiensByDocumentID(41))
        Assert.Single(service.GetTitlesWithUnreleasedLiensByDocumentID(42))
        Dim released = repo.Titles.GetByID(title.ID).Liens.Single(Function(l) l.LienHolder = "Credit Union")
        Assert.True(released.Released)
        ' The released lien records the termination document passed in the arguments.
        Assert.Equal(77, released.TermDocID)
        Dim entry = service.GetEventLogs(title.ID).First()
        ' The first log entry for the title is the termination's change, carrying the workstation
        ' from the arguments.
        Assert.Equal({"Modified", "WS1"}, {entry.ActionType, entry.Workstation})
    End Sub

    ''' <summary>
    ''' Looks up a title by number for TaxWise, writes its sales tax number, and searches by VIN
    ''' prefix and by sales tax number.
    ''' </summary>
    <Fact>
    Public Sub TaxwiseReadsATitleByNumberWithItsLiensAndWritesItsSalesTaxNumber()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-500", .VIN = "1FTFW1ET5DFC10312", .OwnerName = "Cy Dunn", .Year = 2013}
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "First Lender", .Line1 = "First Lender"})
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Second Lender", .Line1 = "Second Lender"})
        repo.Titles.Save(title)
        Dim service As New BrateNo.Services.TitlesService(SqlConnectionString)

        ' The number is given in lower case with spaces around it and still finds "T-500", so the
        ' lookup trims the text and ignores case.
        Dim found = service.GetTaxwiseTitle(" t-500 ")
        ' Year comes back as text, and Success is set on a found title.
        Assert.Equal({"T-500", "Cy Dunn", "2013", "True"}, {found.Number, found.OwnerName, found.Year, found.Success})
        Assert.Equal({"First Lender", "Second Lender"}, found.Liens.Select(Function(l) l.Line1))
        ' An unknown number gives Nothing, not an empty result.
        Assert.Null(service.GetTaxwiseTitle("T-999"))

        ' The update returns True only when a title with that number exists; an unknown number
        ' returns False and writes nothing.
        Assert.True(service.UpdateTaxwiseSalesTaxNumber("T-500", "ST-88"))
        Assert.False(service.UpdateTaxwiseSalesTaxNumber("T-999", "ST-89"))
        Assert.Equal("ST-88", repo.Titles.GetByID(title.ID).SalesTaxNumber)

        ' A VIN prefix finds the title once, whatever its number of liens, with the first lien's holder.
        Dim match = service.GetTaxwiseMatchingTitles(New BrateNo.Common.Criteria.TaxWiseTitleCriteria With {.VIN = "1ftfw"}).Single()
        ' The prefix "1ftfw" is lower case, yet it matches the upper-case VIN, so the VIN match
        ' also ignores case.
        Assert.Equal({"T-500", "First Lender"}, {match.Number, match.LienHolder})
        ' LienPlates has one entry per lien, here two, even though the title appears only once in
        ' the result.
        Assert.Equal(2, match.LienPlates.Count())
        ' A search that finds nothing returns Nothing rather than an empty list.
        Assert.Null(service.GetTaxwiseMatchingTitles(New BrateNo.Common.Criteria.TaxWiseTitleCriteria With {.SalesTaxNumber = "ST-00"}))
    End Sub

    ''' <summary>
    ''' Works out the next title number from the stored format, counter and county options, and
    ''' checks it against stored titles.
    ''' </summary>
    <Fact>
    Public Sub NextTitleNumberFollowsTheOfficeFormatAndIsCheckedAgainstStoredTitles()
        SelectFreshDatabase()
        ' As the titles options page keeps them.
        AppOptions.SetOption(CSA.Titles.Options.Keys.AutoNumberFormat, "T[countynumber]-[inc:5]")
        AppOptions.SetOption(CSA.Titles.Options.Keys.NextAutoNumber, "42")
        AppOptions.SetOption("county_number", "07")
        Dim service As New BrateNo.Services.TitlesService(SqlConnectionString)

        ' As the title form's check before a new title is saved.
        Dim nextNumber = service.GetNextTitleNumber(True)
        Assert.Equal("T07-00042", nextNumber)
        ' Passed False, the call returns the bare counter. It still reads 42, so the formatted
        ' call before it did not move the stored counter.
        Assert.Equal("42", service.GetNextTitleNumber(False))
        ' The second argument names a title to leave out of the check; 0 leaves none out, so any
        ' stored title with the number counts.
        Assert.False(service.DoesTitleNumberExist(nextNumber, 0))

        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = nextNumber, .VIN = "VIN600"}
        ' The statement begins with Call because a Visual Basic statement cannot start with New.
        Call New CSA.Titles.Data.Repository().Titles.Save(title)
        Assert.True(service.DoesTitleNumberExist(nextNumber, 0))
        ' With the saved title's own ID excluded, its number no longer counts as taken, which is
        ' how an existing title can keep its number.
        Assert.False(service.DoesTitleNumberExist(nextNumber, title.ID))
    End Sub

    ''' <summary>
    ''' Saves a title, terminates its lien, and reads the title's event list as the details window
    ''' shows it.
    ''' </summary>
    <Fact>
    Public Sub TitleDetailsListTheTitlesSavesAndReleasesNewestFirst()
        SelectFreshDatabase()
        Dim repo As New CSA.Titles.Data.Repository()
        Dim title As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-700", .VIN = "VIN700", .IssuedBy = 1}
        title.TitleLiens.Add(New TitleLien With {.LienHolder = "Bank", .DocID = 5})
        repo.Titles.Save(title)
        Dim service As New BrateNo.Services.TitlesService(SqlConnectionString)
        ' The lien is taken from the listing for document 5 so the termination gets the listing's
        ' lien and title IDs.
        Dim lien = service.GetTitlesWithUnreleasedLiensByDocumentID(5).Single()
        service.TerminateAndReleaseLiens(New BrateNo.Common.Arguments.LienTerminationArguments With {
            .Liens = New List(Of BrateNo.Common.POCO.LienTermination) From {New BrateNo.Common.POCO.LienTermination With {.LienId = lien.LienId, .TitleId = lien.TitleId}},
            .TerminationDocumentId = 9, .UserId = 1, .Workstation = "WS2"})

        ' As the title form's View Details opens it.
        Using details As New BrateNo.frmDocInfo(EventLogItemType.Title, title.ID, Nothing)
            ' LoadEvents is called directly to fill the window's only grid, whose data source is a
            ' DataTable.
            details.LoadEvents()
            Dim grid = details.Controls.OfType(Of System.Windows.Forms.DataGridView)().Single()
            Dim rows = CType(grid.DataSource, System.Data.DataTable).Rows.Cast(Of System.Data.DataRow)().ToList()
            ' Newest first, so the termination's Modified entry comes before the save's Insert.
            ' The Insert records this machine's name as its workstation; the termination records
            ' the name it was given.
            Assert.Equal({"Modified|admin|WS2", "Insert|admin|" & Environment.MachineName}, rows.Select(Function(r) r("Event") & "|" & r("User") & "|" & r("Workstation")))
        End Using
    End Sub

    ''' <summary>
    ''' Reads the title options page's required-field boxes with no saved values, changes two, saves
    ''' them, and reads them back through the service and through a new page.
    ''' </summary>
    <Fact>
    Public Sub TitlesOptionsPageRequiresHullVesselAndPropulsionUntilTheOfficeSavesOtherwise()
        SelectFreshDatabase()
        ' The page runs with a current user, as it would after a login.
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        ' check searches all nested controls for a box with the name; Single fails if there is
        ' none or more than one.
        Dim check = Function(page As System.Windows.Forms.Control, name As String) CType(page.Controls.Find(name, True).Single(), System.Windows.Forms.CheckBox)

        Using page As New BrateNo.TitlesOptionControl
            page.LoadOptions()
            ' With no saved value hull, vessel and propulsion read as required, the others as not.
            Assert.Equal({True, True, True, False, False}, {"CheckBoxRequireHull", "CheckBoxRequireVessel", "CheckBoxRequirePropulsion", "CheckBoxRequireFactoryPrice", "CheckBoxRequireOwnerName"}.Select(Function(n) check(page, n).Checked))
            check(page, "CheckBoxRequireHull").Checked = False
            check(page, "CheckBoxRequireOwnerName").Checked = True
            ' Save stores each box under its option key. The service reads two of those keys
            ' below.
            page.Save()
        End Using

        ' As the title form reads them when it checks a title.
        Dim util As New BrateNo.Services.UtilitiesService(SqlConnectionString)
        ' The hull box, required by default, now reads False because a saved value exists.
        Assert.False(util.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria With {.OptionKey = "titles_require_hull"}))
        Assert.True(util.GetBooleanOption(New BrateNo.Common.Criteria.OptionCriteria With {.OptionKey = "titles_require_owner_name"}))
        ' A new page reads the stored values, so the changes outlast the first page and override
        ' the defaults.
        Using page As New BrateNo.TitlesOptionControl
            page.LoadOptions()
            Assert.False(check(page, "CheckBoxRequireHull").Checked)
            Assert.True(check(page, "CheckBoxRequireOwnerName").Checked)
        End Using
    End Sub


    ''' <summary>
    ''' Prints a stored title from its window and waits for the PDF output to hold the title's
    ''' number and VIN.
    ''' </summary>
    <Fact>
    Public Sub PrintTitlePrintsThePageWithTheTitlesNumberAndVin()
        ' The main window is opened the way the report window tests open it, and the Using
        ' disposes it at the end.
        Using main = ReportWindowsTests.OpenMain()
            Call New CSA.Titles.Data.Repository().Titles.Save(New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-700", .VIN = "1HGCM82633A004352", .OwnerName = "BO PARK", .IssueDate = Today, .IssuedBy = 1, .BrandCode = 0})
            ' FindTitle opens the stored title as the only title window, which the next line
            ' depends on.
            FindTitle(main, "T-700")
            Dim form = main.MdiChildren.OfType(Of BrateNo.Forms.Titles.TitleForm)().Single()
            ' Set a second early so that a PDF stamped at the moment of the click is not filtered
            ' out by the time check.
            Dim started = Now.AddSeconds(-1)
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "PrintTitleBarButton").PerformClick()

            ' The page as the PDF printer (cups-pdf, .ci/run) wrote it, read back as text.
            Dim printed As String = Nothing
            ' WaitFor polls the function until it returns True. Each time, it converts the PDFs
            ' written since the click to text and keeps the first one that contains the title
            ' number. Older files from earlier runs are skipped by their write time.
            RegistrationsTests.WaitFor(Function()
                                           printed = New DirectoryInfo(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")).GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= started).
                                               Select(Function(f) Process.Start(New ProcessStartInfo("pdftotext", """" & f.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()).FirstOrDefault(Function(t) t.Contains("T-700"))
                                           Return printed IsNot Nothing
                                       End Function)
            ' The VIN must be on the same page whose text held the title number.
            Assert.Contains("1HGCM82633A004352", printed)
            form.Close()
            ' Clears the program's main-window reference so the next test does not find this
            ' closed window.
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' An office that records titles (instrument 5, fee 10) and liens (instrument 6, fee 5), takes
    ''' cash and numbers titles T-0001 on; the user logged in, the main window shown.
    ''' </summary>
    Private Shared Function StartTitlesOffice() As BrateNo.frmMain
        ' Builds the main window, then adds the rows and options the title office needs on top of
        ' the new database.
        Dim main = ReportWindowsTests.OpenMain()
        ' Title instrument 5 uses fee structure 3 (fee 10). Lien instrument 6 and termination
        ' instrument 7 both use structure 4 (fee 5), all for department 1. So a title with one
        ' lien costs 10 + 5 = 15, and a lien alone costs 5.
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Title')", "INSERT INTO Instruments (InstrumentID, Name) VALUES (6, 'Lien')",
                "INSERT INTO Instruments (InstrumentID, Name) VALUES (7, 'Termination')",
                "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (3, 'Titles', 1)", "INSERT INTO FeeStructures (FeeStructureID, Name, Active) VALUES (4, 'Liens', 1)",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (7, 3, 6, 'Title fee', '10', 1)",
                "INSERT INTO FeeItems (FeeItemID, FeeStructureID, AccountID, Name, Formula, Active) VALUES (8, 4, 6, 'Lien fee', '5', 1)",
                "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 3, 5)", "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 4, 6)",
                "INSERT INTO DeptInstruments (DeptID, FeeStructureID, InstrumentID) VALUES (1, 4, 7)",
                "INSERT INTO PaymentTypes (PaymentTypeID, Name, Reference, OnAccount, RefRequired, ChargeDefault, NonChargeDefault, Refund, DefaultRefund) VALUES (1, 'Cash', '', 0, 0, 1, 1, 1, 1)")
        ' The document types point to instruments 5, 6 and 7. The format "T-[inc:4]" with counter
        ' 1 makes the first title T-0001, and the first receipt is numbered 501.
        For Each pair In {({CSA.Titles.Options.Keys.RecordedTitleDocType, "5"}), ({CSA.Titles.Options.Keys.RecordedLienDocType, "6"}), ({CSA.Titles.Options.Keys.TerminationDocType, "7"}),
                          ({CSA.Titles.Options.Keys.AutoNumberFormat, "T-[inc:4]"}), ({CSA.Titles.Options.Keys.NextAutoNumber, "1"}), ({"next_receipt_number", "501"}),
                          ({CSA.Titles.Options.Keys.RequireOdometerFlag, "no"})}
            ' Each entry is a two-element array: the option key first, then its value.
            modMain.AppOptions.SetOption(pair(0), pair(1))
        Next
        Return main
    End Function

    ''' <summary>Types the text into the form's box, as the user would, and leaves it (its binding takes the value).</summary>
    Private Shared Sub TypeInto(form As System.Windows.Forms.Form, name As String, text As String)
        ' The box is searched for through all nested controls, and exactly one must match.
        Dim box = form.Controls.Find(name, True).Single()
        box.Text = text
        ' Setting Text alone may not reach the bound object until the box is left, so each binding
        ' pushes the value into the title at once.
        For Each binding As System.Windows.Forms.Binding In box.DataBindings
            binding.WriteValue()
        Next
    End Sub

    ''' <summary>Each payment window shown, as many as asked, takes its receipt's total in cash.</summary>
    Private Shared Sub PayInCash(Optional times As Integer = 1)
        ' Handled windows are kept so that a window still open after payment is not paid a second
        ' time.
        Dim paid As New List(Of BrateNo.frmReceiptPayment)
        ' The timer ticks on the UI thread every 50 ms. It keeps ticking while a payment window is
        ' shown modally, so it can act inside that window.
        Dim watch As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   Dim payment = System.Windows.Forms.Application.OpenForms.OfType(Of BrateNo.frmReceiptPayment)().FirstOrDefault(Function(f) f.Visible AndAlso Not paid.Contains(f))
                                   If payment Is Nothing Then Return
                                   paid.Add(payment)
                                   ' The timer stops as soon as the requested number of windows
                                   ' has been found. Until then it keeps polling.
                                   If paid.Count = times Then watch.Stop()
                                   ' The amount is set to the receipt's total, so the cash covers
                                   ' the whole receipt before Add and OK.
                                   payment.Controls.Find("txtAmount", True).Single().Text = payment.ReceiptTotal.ToString()
                                   CType(payment.Controls.Find("btnAdd", True).Single(), System.Windows.Forms.Button).PerformClick()
                                   CType(payment.Controls.Find("btnOK", True).Single(), System.Windows.Forms.Button).PerformClick()
                               End Sub
        ' Must be started before the click that saves, because the payment window blocks inside
        ' that click.
        watch.Start()
    End Sub

    ''' <summary>Titles > Add Regular Title: the new title's window.</summary>
    Private Shared Function AddRegularTitle(main As BrateNo.frmMain) As BrateNo.Forms.Titles.TitleForm
        ' Single requires exactly one title window after the click, so earlier title windows must
        ' be closed first.
        SetupTests.MenuItem(main, "Add Regular Title").PerformClick()
        Return main.MdiChildren.OfType(Of BrateNo.Forms.Titles.TitleForm)().Single()
    End Function

    ''' <summary>Titles > Find Title... with the title's number typed in, as the user would.</summary>
    Private Shared Sub FindTitle(main As BrateNo.frmMain, number As String)
        ' The answer is queued before the menu click because the input box blocks inside the
        ' click.
        ReceiptTests.AnswerInputBox("Find Title", number)
        SetupTests.MenuItem(main, "Find Title...").PerformClick()
    End Sub

    ''' <summary>
    ''' Adds a regular title with one lien through the window, pays cash, previews the print, checks
    ''' the stored rows and the preview, and reopens the title.
    ''' </summary>
    <Fact>
    Public Sub TitleAddedFromTheTitlesMenuIsReceiptedWithItsLienPreviewedAndReopensAsSaved()
        Using main = StartTitlesOffice()
            Dim form = AddRegularTitle(main)
            TypeInto(form, "OwnerTextBox", "ANN LEE")
            TypeInto(form, "VINText", "1FTFW1ET5DFC10312")
            TypeInto(form, "YearText", "2013")
            TypeInto(form, "PagesText", "2")
            ' The time typed key by key; a state picked from the list; the blank make shows blank.
            For i = 1 To "2:30 PM".Length
                form.Controls.Find("IssueTimeTextBox", True).Single().Text = "2:30 PM".Substring(0, i)
            Next
            Dim priorState = OptionsTests.Find(Of System.Windows.Forms.ComboBox)(form, "PriorStateCombo")
            priorState.SelectedIndex = priorState.FindStringExact("IA")
            Dim make = OptionsTests.Find(Of System.Windows.Forms.ComboBox)(form, "MakeCombo")
            Assert.Equal("", make.GetItemText(make.Items(0)))
            ' Selects the second tab, where the lien controls sit, before a lien is added.
            BatchScanTests.Member(Of System.Windows.Forms.TabControl)(form, "TabControl1").SelectedIndex = 1
            BatchScanTests.Member(Of System.Windows.Forms.Button)(form, "AddLienButton").PerformClick()
            ' The added lien becomes Current in the liens binding and is edited directly on the
            ' object.
            Dim lien = CType(BatchScanTests.Member(Of System.Windows.Forms.BindingSource)(form, "LiensBinding").Current, TitleLien)
            lien.LienHolder = "FIRST BANK"
            lien.Amount = 1500D
            lien.Pages = 1

            ' The payment and print handlers are set up before the save, because both windows open
            ' inside the save click.
            PayInCash()
            SetupTests.WhenShown(Of BrateNo.TitlePrintForm)(Sub(print)
                                                                ' The first panel holds the title's choices and is
                                                                ' set to Preview; each later panel is set to Off.
                                                                Dim titleRow = print.Controls.OfType(Of System.Windows.Forms.Panel)().First()
                                                                titleRow.Controls.OfType(Of System.Windows.Forms.RadioButton)().Single(Function(r) r.Text = "Preview").Checked = True
                                                                For Each offButton In print.Controls.OfType(Of System.Windows.Forms.Panel)().Skip(1).Select(Function(p) p.Controls.OfType(Of System.Windows.Forms.RadioButton)().Single(Function(r) r.Text = "Off"))
                                                                    offButton.Checked = True
                                                                Next
                                                                print.AcceptButton.PerformClick()
                                                            End Sub)
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "SaveTool").PerformClick()
            ' The new title takes T-0001 from the format T-[inc:4] and counter 1.
            Assert.Equal("T-0001", form.Controls.Find("TitleNumberTextBox", True).Single().Text)

            Dim titleId = CInt(TestDatabase.Scalar("SELECT ID FROM Titles WHERE Number = 'T-0001'"))
            Dim receiptId = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Titles WHERE ID = " & titleId))
            Assert.Equal("501", TestDatabase.Scalar("SELECT ReceiptNumber FROM Receipts WHERE ReceiptID = " & receiptId))
            Assert.Equal("ANN LEE", TestDatabase.Scalar("SELECT CustomerName FROM Receipts WHERE ReceiptID = " & receiptId))
            Assert.Equal("IA", TestDatabase.Scalar("SELECT State FROM Titles WHERE ID = " & titleId))
            Assert.Equal(Today.AddHours(14.5), CDate(TestDatabase.Scalar("SELECT IssueDate FROM Titles WHERE ID = " & titleId)))
            ' Charges are stored as negative amounts: -15 is the 10 title fee plus the 5 lien fee,
            ' and the cash of 15 balances it.
            Assert.Equal(-15D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'Charge' AND ReceiptID = " & receiptId)))
            Assert.Equal(15D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'Cash' AND ReceiptID = " & receiptId)))
            ' The title's document and the lien's, each of its instrument, both on the receipt.
            Assert.Equal(5L, CLng(TestDatabase.Scalar("SELECT InstrumentID FROM DocInstruments WHERE DocID = (SELECT DocID FROM Titles WHERE ID = " & titleId & ")")))
            Assert.Equal(6L, CLng(TestDatabase.Scalar("SELECT InstrumentID FROM DocInstruments WHERE DocID = (SELECT DocID FROM TitleLiens WHERE TitleID = " & titleId & ")")))
            Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Documents WHERE ReceiptID = " & receiptId)))

            ' The title through the layout a new database holds.
            Dim preview = main.MdiChildren.OfType(Of BrateNo.frmPreview)().Single()
            ' The first text of the preview is skipped; the next six are labels, each followed by
            ' its value.
            Assert.Equal({"Title number:", "T-0001", "VIN:", "1FTFW1ET5DFC10312", "Year:", "2013"}, ReportWindowsTests.PreviewTexts(main, "Title T-0001").Skip(1).Take(6))
            preview.Close()
            form.Close()

            ' Found with a lower-case number, so the search ignores case.
            FindTitle(main, "t-0001")
            Dim opened = main.MdiChildren.OfType(Of BrateNo.Forms.Titles.TitleForm)().Single()
            Assert.Equal("ANN LEE", opened.Controls.Find("OwnerTextBox", True).Single().Text)
            ' The stored issue time is shown again as "2:30 PM".
            Assert.Equal({"1FTFW1ET5DFC10312", "2:30 PM", "2"}, {"VINText", "IssueTimeTextBox", "PagesText"}.Select(Function(n) opened.Controls.Find(n, True).Single().Text))
            ' The stored lien shown in its item.
            BatchScanTests.Member(Of System.Windows.Forms.TabControl)(opened, "TabControl1").SelectedIndex = 1
            ' The lien's fields are read from the repeater's current item, which shows the stored
            ' lien.
            Dim item = BatchScanTests.Member(Of Microsoft.VisualBasic.PowerPacks.DataRepeater)(opened, "LienRepeater").CurrentItem
            Assert.Equal({"FIRST BANK", "1500", "1"}, {"LienHolderComboBox", "LoanAmount", "LienPagesTextBox"}.Select(Function(n) item.Controls(n).Text))
            Assert.False(CType(item.Controls("ReleasedCheckBox"), System.Windows.Forms.CheckBox).Checked)
            opened.Close()
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' X11 calls used to give the title window input focus before Save &amp; Process is run again
    ''' from the message loop.
    ''' </summary>
    Private Declare Function XOpenDisplay Lib "libX11" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XSetInputFocus Lib "libX11" (ByVal display As IntPtr, ByVal window As IntPtr, ByVal revertTo As Integer, ByVal time As IntPtr) As Integer
    Private Declare Function XCloseDisplay Lib "libX11" (ByVal display As IntPtr) As Integer

    ''' <summary>
    ''' Cancel on a new title asks whether to save; answering No closes the window without saving.
    ''' </summary>
    <Fact>
    Public Sub CancelClosesANewTitle()
        Using main = StartTitlesOffice()
            Dim form = AddRegularTitle(main)
            ' Closing asks to save the new title: No.
            DocumentFormTests.AnswerMessageBox("No")
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "CancelTool").PerformClick()
            Assert.DoesNotContain(form, main.MdiChildren)
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Leaving the odometer flag box without choosing a value must keep the title's flag as
    ''' Nothing, not an empty value.
    ''' </summary>
    <Fact>
    Public Sub LeavingTheBlankOdometerFlagLeavesTheTitlesFlagBlank()
        Using main = StartTitlesOffice()
            Dim form = AddRegularTitle(main)
            ' Raise calls the box's OnLeave as if focus had left it.
            DocumentIndexTests.Raise(OptionsTests.Find(Of System.Windows.Forms.ComboBox)(form, "OdometerFlagCombo"), "OnLeave", EventArgs.Empty)
            Assert.Null(CType(BatchScanTests.Member(Of System.Windows.Forms.BindingSource)(form, "TitleBinding").Current, Title).OdometerFlag)
            ' The new title is unsaved, so closing asks to save; No is queued first.
            DocumentFormTests.AnswerMessageBox("No")
            form.Close()
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' A save refused for a missing prior state is followed by Save &amp; Process from the
    ''' program's own message loop, which must reach the payment window and save without an
    ''' unhandled error.
    ''' </summary>
    <Fact>
    Public Sub SaveAndProcessAfterARefusedSaveReachesThePaymentWindowAndSaves()
        Using main = StartTitlesOffice()
            Dim form = AddRegularTitle(main)
            TypeInto(form, "OwnerTextBox", "ANN LEE")
            TypeInto(form, "VINText", "1FTFW1ET5DFC10312")
            TypeInto(form, "PagesText", "1")
            Dim save = BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "SaveTool")
            ' No prior state: the missing fields are listed and the list cancelled; then the state is picked.
            Dim warnings As New List(Of String)
            ' Inside the Using, warning lists are recorded into warnings and cancelled, so the
            ' first save stops without saving.
            Using DocumentFormTests.CancelWarningLists(warnings)
                save.PerformClick()
            End Using
            Assert.Contains("Please enter the prior state of a used vehicle.", warnings)
            Dim priorState = OptionsTests.Find(Of System.Windows.Forms.ComboBox)(form, "PriorStateCombo")
            priorState.SelectedIndex = priorState.FindStringExact("IA")

            ' Back in the title window, which X now reports active (as a window manager makes the window the
            ' user works in), Save & Process again from the program's message loop; a payment window that
            ' fails to load is recorded and closed.
            Dim display = XOpenDisplay(IntPtr.Zero)
            XSetInputFocus(display, form.Handle, 1, IntPtr.Zero)
            XCloseDisplay(display)
            ' failure holds the first exception raised on the message loop. It stays Nothing when
            ' the save runs cleanly.
            Dim program As New System.Windows.Forms.ApplicationContext, failure As Exception = Nothing
            Dim record As Threading.ThreadExceptionEventHandler = Sub(sender, e) failure = e.Exception
            ' With this handler, an exception inside Application.Run is recorded instead of ending
            ' the test run. It is removed once the loop has ended.
            AddHandler System.Windows.Forms.Application.ThreadException, record
            SetupTests.WhenShown(Of BrateNo.frmReceiptPayment)(Sub(payment)
                                                                  ' Once a failure has been recorded, the payment
                                                                  ' window is only closed, so the loop can end.
                                                                  If failure IsNot Nothing Then payment.Close() : Return
                                                                  payment.Controls.Find("txtAmount", True).Single().Text = payment.ReceiptTotal.ToString()
                                                                  CType(payment.Controls.Find("btnAdd", True).Single(), System.Windows.Forms.Button).PerformClick()
                                                                  CType(payment.Controls.Find("btnOK", True).Single(), System.Windows.Forms.Button).PerformClick()
                                                              End Sub)
            ' Cancelling the print window skips printing; the title is still saved, as the receipt
            ' check shows.
            SetupTests.WhenShown(Of BrateNo.TitlePrintForm)(Sub(print) print.CancelButton.PerformClick())
            ' The timer makes the click happen inside Application.Run's message loop. It stops
            ' itself on the first tick, so the click runs once.
            Dim click As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
            AddHandler click.Tick, Sub()
                                       click.Stop()
                                       Try
                                           save.PerformClick()
                                       Finally
                                           ' Finally ends the loop even if the click throws, so
                                           ' Application.Run always returns.
                                           program.ExitThread()
                                       End Try
                                   End Sub
            System.Windows.Forms.Application.Run(program)
            RemoveHandler System.Windows.Forms.Application.ThreadException, record
            Assert.Null(failure)
            ' The receipt of the saved T-0001 names the owner typed in.
            Assert.Equal("ANN LEE", TestDatabase.Scalar("SELECT CustomerName FROM Receipts WHERE ReceiptID = (SELECT ReceiptID FROM Titles WHERE Number = 'T-0001')"))
            form.Close()
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Edits and saves a stored title whose number matches the next auto number, checking that the
    ''' save gives no warning and keeps the number.
    ''' </summary>
    <Fact>
    Public Sub StoredTitleSavesWhileTheNextNumberIsTaken()
        Using main = StartTitlesOffice()
            ' T-0001, the next number, is this stored title's own: its save takes no new number.
            Call New CSA.Titles.Data.Repository().Titles.Save(New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-0001", .VIN = "VIN901", .OwnerName = "BO PARK", .State = "IA", .IssueDate = Today, .IssuedBy = 1, .ReceiptID = 77, .BrandCode = 0})

            FindTitle(main, "T-0001")
            Dim form = main.MdiChildren.OfType(Of BrateNo.Forms.Titles.TitleForm)().Single()
            ' The stored title must be unlocked before its fields can be edited.
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "UnlockTool").PerformClick()
            TypeInto(form, "OwnerTextBox", "ANN LEE")
            Dim warnings As New List(Of String)
            Using DocumentFormTests.CancelWarningLists(warnings)
                BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "SaveTool").PerformClick()
            End Using
            ' No warning list was shown, so the taken next number did not block the save.
            Assert.Empty(warnings)
            Assert.Equal("ANN LEE", TestDatabase.Scalar("SELECT OwnerName FROM Titles WHERE Number = 'T-0001'"))
            form.Close()
            modMain.MainForm = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Reopens a stored title with one lien, releases that lien and adds two more, then checks the
    ''' termination document and the lien-only receipt.
    ''' </summary>
    <Fact>
    Public Sub StoredTitleReceiptsOnlyItsNewLiensAndTerminatesEachLienReleasedToItsHolder()
        Using main = StartTitlesOffice()
            ' With this option set, releasing a lien creates a termination document.
            modMain.AppOptions.SetOption(CSA.Titles.Options.Keys.CreateTerminationOnRelease, "yes")
            ' Document 41 is the stored lien's document, which the termination is later related
            ' to.
            TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, DepartmentID, Pages) VALUES (41, 'L-41', 1, 1)")
            ' The issue date, time and receipt ID are checked again at the end to show that the
            ' later save leaves them unchanged.
            Dim stored As New BrateNo.Title With {.TitleType = TitleTypes.Regular, .Number = "T-900", .VIN = "VIN900", .OwnerName = "BO PARK", .State = "IA", .IssueDate = New Date(2026, 3, 2, 14, 30, 0), .IssuedBy = 1, .ReceiptID = 77, .BrandCode = 0}
            stored.TitleLiens.Add(New TitleLien With {.LienHolder = "FIRST BANK", .DocID = 41, .Pages = 1})
            Call New CSA.Titles.Data.Repository().Titles.Save(stored)

            FindTitle(main, "T-900")
            Dim form = main.MdiChildren.OfType(Of BrateNo.Forms.Titles.TitleForm)().Single()
            Dim unlock = BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "UnlockTool")
            ' Cancel relocks the unlocked title.
            unlock.PerformClick()
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "CancelTool").PerformClick()
            Assert.Equal({"True", "Automobile Title T-900"}, {unlock.Enabled.ToString(), form.Text})
            unlock.PerformClick()
            BatchScanTests.Member(Of System.Windows.Forms.TabControl)(form, "TabControl1").SelectedIndex = 1
            ' The binding's list holds, in order, the stored lien, the lien added by
            ' AddLienButton, and the lien added by CreateNewLienButton.
            Dim liens = CType(BatchScanTests.Member(Of System.Windows.Forms.BindingSource)(form, "LiensBinding").DataSource, IList(Of TitleLien))
            ' The first lien's Released box is ticked, and shows its release date; Add Existing Lien copies the user's last lien, which has its document.
            Dim item = BatchScanTests.Member(Of Microsoft.VisualBasic.PowerPacks.DataRepeater)(form, "LienRepeater").CurrentItem
            ' OnClick is protected, so it is called through reflection. This runs the box's click
            ' handling, which setting Checked alone would not.
            GetType(System.Windows.Forms.Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item.Controls("ReleasedCheckBox"), {EventArgs.Empty})
            Assert.Equal(Today.ToShortDateString(), item.Controls("LienReleasedDateText").Text)
            BatchScanTests.Member(Of System.Windows.Forms.Button)(form, "AddLienButton").PerformClick()
            BatchScanTests.Member(Of System.Windows.Forms.Button)(form, "CreateNewLienButton").PerformClick()
            ' Only the third, new lien gets a holder and pages; the copied lien keeps what it
            ' copied.
            liens(2).LienHolder = "SECOND BANK"
            liens(2).Pages = 1

            ' Two payment windows are expected, one for the termination's receipt and one for the
            ' new lien's receipt.
            PayInCash(2)
            SetupTests.WhenShown(Of BrateNo.TitleLiensPrintForm)(Sub(print) print.CancelButton.PerformClick())
            BatchScanTests.Member(Of DevExpress.XtraBars.BarButtonItem)(form, "SaveTool").PerformClick()
            form.Close()
            modMain.MainForm = Nothing
        End Using

        ' The termination: receipted to the lien holder, its document related both ways to the lien's.
        Dim termDocId = CInt(TestDatabase.Scalar("SELECT TermDocID FROM TitleLiens WHERE LienHolder = 'FIRST BANK' AND DocID = 41 AND Released = 1"))
        Assert.Equal(Today, CDate(TestDatabase.Scalar("SELECT ReleaseDateTime FROM TitleLiens WHERE TermDocID = " & termDocId)).Date)
        ' The termination document uses instrument 7, its receipt is in the lien holder's name,
        ' and RelatedDocs holds one row in each direction between it and document 41.
        Assert.Equal(7L, CLng(TestDatabase.Scalar("SELECT InstrumentID FROM DocInstruments WHERE DocID = " & termDocId)))
        Assert.Equal("FIRST BANK", TestDatabase.Scalar("SELECT CustomerName FROM Receipts WHERE ReceiptID = (SELECT ReceiptID FROM Documents WHERE DocID = " & termDocId & ")"))
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM RelatedDocs WHERE (DocID = 41 AND RelatedDocID = " & termDocId & ") OR (DocID = " & termDocId & " AND RelatedDocID = 41)")))
        ' The lien-only receipt: the new lien's document alone; the copied lien keeps the document it had.
        Dim lienDocId = CInt(TestDatabase.Scalar("SELECT DocID FROM TitleLiens WHERE LienHolder = 'SECOND BANK'"))
        ' The new lien's document sits on its own receipt.
        Dim lienReceiptId = CInt(TestDatabase.Scalar("SELECT ReceiptID FROM Documents WHERE DocID = " & lienDocId))
        Assert.Equal(6L, CLng(TestDatabase.Scalar("SELECT InstrumentID FROM DocInstruments WHERE DocID = " & lienDocId)))
        ' That receipt has one item, and its charge of -5 is the lien fee alone, so the copied
        ' lien was not charged.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM ReceiptItems WHERE ReceiptID = " & lienReceiptId)))
        Assert.Equal(-5D, CDec(TestDatabase.Scalar("SELECT SUM(Amount) FROM Transactions WHERE PaymentType = 'Charge' AND ReceiptID = " & lienReceiptId)))
        ' Two liens now use document 41: the stored lien and its copy.
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM TitleLiens WHERE DocID = 41")))
        ' The title's own receipt and issue date keep their stored values after the save.
        Assert.Equal(77L, CLng(TestDatabase.Scalar("SELECT ReceiptID FROM Titles WHERE Number = 'T-900'")))
        Assert.Equal(New Date(2026, 3, 2, 14, 30, 0), CDate(TestDatabase.Scalar("SELECT IssueDate FROM Titles WHERE Number = 'T-900'")))
    End Sub

End Class
