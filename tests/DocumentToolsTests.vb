Imports System.IO
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports Xunit
Imports D = BrateNo.Tests.DocumentFormTests

''' <summary>
''' The document window's menus, pages and vital records: a birth certificate with its copies, the
''' PT-55 report, the page order, change department and copy fields, each through frmDocument as the
''' program opens it; a document's label from File > Print Document Labels. Needs a display (xvfb)
''' and, for the label, a printer (CUPS, see README).
''' </summary>
<Collection("modMain")>
Public Class DocumentToolsTests

    ''' <summary>
    ''' Registers instrument 7 for department 1 and points the birth options at them, so the menu
    ''' item opens a birth document. Two copies are printed from security paper numbered by the
    ''' counter; the first is then voided. The asserts then check the stored prints, the advanced
    ''' counter and the copies shown on reopen.
    ''' </summary>
    <Fact>
    Public Sub BirthCertificateFromTheFileMenuIsSavedWithItsCopiesOneVoided()
        D.SelectFreshDatabase()
        ' Department 1 must allow instrument 7 through DeptInstruments, or the birth document
        ' could not be given that instrument.
        TestDatabase.Execute("INSERT INTO Instruments (InstrumentID, Name, Code, Active, ShowMainTab, ShowFeeTab, ShowRelatingTab, ShowLegalsTab, ShowExtendedTab, ShowAssessorTab, ShowCollateralTab) " &
                  "VALUES (7, 'Birth Certificate', 'BC', 1, 0, 0, 0, 0, 0, 0, 0)",
                  "INSERT INTO DeptInstruments (DeptID, InstrumentID) VALUES (1, 7)")
        modMain.AppOptions.SetOption("birthdeath_birthdepartment", "1")
        modMain.AppOptions.SetOption("birthdeath_birthinstrument", "7")
        ' The asserts show how the numbers come out. With the counter at 41, the two copies get
        ' B-0041 and B-0042, padded to four digits.
        modMain.AppOptions.SetOption("birthdeath_security_paper_number_format", "B-[inc:4]")
        modMain.AppOptions.SetOption("birthdeath_next_birth_number", "41")
        ' frmMain is given a connection description before it is built, as in the label test
        ' below.
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}

        Dim docId As Long
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            ' The birth item is found by its Tag enum value rather than its caption. The search
            ' goes through every drop-down of the main menu, and Single fails if no item or more
            ' than one carries that tag.
            main.MainMenuStrip.Items.OfType(Of ToolStripMenuItem)().SelectMany(Function(m) m.DropDownItems.OfType(Of ToolStripMenuItem)()).
                Single(Function(i) Equals(i.Tag, BrateNo.Common.Enums.MenuItems.AddNewBirthCertificate)).PerformClick()
            Dim form = main.MdiChildren.OfType(Of BrateNo.frmDocument)().Single()
            Dim tabBirth = D.Field(Of DevExpress.XtraTab.XtraTabPage)(form, "tabBirth")
            D.Field(Of DevExpress.XtraTab.XtraTabControl)(form, "tabSections").SelectedTabPage = tabBirth
            D.Field(Of TextBox)(form, "BirthFirstNameTextBox").Text = "ANNA"
            D.Field(Of TextBox)(form, "BirthLastNameTextBox").Text = "LEE"
            ' Each pass registers the print-form handler before clicking Add, so the handler is
            ' waiting when the form appears. It fills that copy's issued-to name and relationship.
            For Each issued In {"JANE LEE", "JOHN LEE"}
                SetupTests.WhenShown(Of BrateNo.BirthPrintForm)(Sub(f)
                                                                    OptionsTests.Find(Of TextBox)(f, "IssuedToTextBox").Text = issued
                                                                    OptionsTests.Find(Of TextBox)(f, "RelationshipTextBox").Text = "Parent"
                                                                    OptionsTests.Find(Of Button)(f, "OkButton").PerformClick()
                                                                End Sub)
                D.Field(Of SimpleButton)(form, "BirthCopyAddButton").PerformClick()
            Next
            Dim copies = D.Field(Of ListView)(form, "BirthCopiesListView")
            ' The selection is set explicitly, only the first copy, so the void applies to B-0041
            ' and not to the second copy.
            copies.Items(1).Selected = False
            copies.Items(0).Selected = True
            SetupTests.WhenShown(Of BrateNo.BirthPrintVoidForm)(Sub(f)
                                                                    OptionsTests.Find(Of TextBox)(f, "ReasonTextBox").Text = "Misprint"
                                                                    OptionsTests.Find(Of Button)(f, "OkButton").PerformClick()
                                                                End Sub)
            D.Field(Of SimpleButton)(form, "BirthCopyVoidButton").PerformClick()
            ' Saving assigns lDocID, which the database checks below use to find the birth record.
            D.Field(Of BarButtonItem)(form, "tbbSave").PerformClick()
            docId = form.lDocID
            form.Close()
        End Using

        ' The BirthAndDeath row's BirthDeathID is the ItemID that links the security paper prints
        ' to this birth.
        Dim recordId = TestDatabase.Scalar("SELECT BirthDeathID FROM BirthAndDeath WHERE RecordType = 'Birth' AND FirstName = 'ANNA' AND LastName = 'LEE' AND DocID = " & docId)
        Assert.NotNull(recordId)
        Assert.Equal("1|Misprint|JANE LEE", TestDatabase.Scalar("SELECT Void || '|' || VoidReason || '|' || IssuedTo FROM SecurityPaperPrints WHERE TypeID = 1 AND SerialNumber = 'B-0041' AND ItemID = " & recordId))
        Assert.Equal("0|JOHN LEE", TestDatabase.Scalar("SELECT Void || '|' || IssuedTo FROM SecurityPaperPrints WHERE TypeID = 1 AND SerialNumber = 'B-0042' AND ItemID = " & recordId))
        ' Two prints used numbers 41 and 42, so the stored next number has moved on to 43.
        Assert.Equal("43", modMain.AppOptions.GetOption("birthdeath_next_birth_number"))

        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            D.Field(Of DevExpress.XtraTab.XtraTabControl)(form, "tabSections").SelectedTabPage = D.Field(Of DevExpress.XtraTab.XtraTabPage)(form, "tabBirth")
            Assert.Equal("ANNA", D.Field(Of TextBox)(form, "BirthFirstNameTextBox").Text)
            Dim copies = D.Field(Of ListView)(form, "BirthCopiesListView").Items.Cast(Of ListViewItem)()
            ' Subitems 1, 2 and 4 hold the serial, the issued-to name and the void reason. The
            ' copy that was not voided has an empty reason, so its text ends in a space.
            Assert.Equal({"B-0041 JANE LEE Misprint", "B-0042 JOHN LEE "}, copies.Select(Function(i) i.SubItems(1).Text & " " & i.SubItems(2).Text & " " & i.SubItems(4).Text))
        End Using
    End Sub

    ''' <summary>The text drawn on a preview page.</summary>
    Private Shared Function PageText(ByVal page As Object) As String
        ' The page's items are read through reflection from a non-public instance field.
        Dim items As IEnumerable = page.GetType().GetField("Items", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(page)
        ' Each item gives the value of its public Text field, or an empty string when it has none;
        ' appending "" turns a Nothing value into an empty string. Joining with "|" lets an assert
        ' match a whole item, for example "|01-002|".
        Return String.Join("|", items.Cast(Of Object)().Select(Function(i) i.GetType().GetField("Text")).Zip(items.Cast(Of Object)(), Function(f, i) If(f Is Nothing, "", f.GetValue(i) & "")))
    End Function

    ''' <summary>
    ''' The PT-55 row for the saved deed is previewed as two pages: the transfer with its party and
    ''' parcel, then the certification covering sequence 17 to 17. The window title carries the
    ''' document number of this year's first document.
    ''' </summary>
    <Fact>
    Public Sub PT55ReportPreviewsTheDocumentsTransferAndItsCertification()
        D.SelectFreshDatabase()
        Dim docId As Long = D.SaveNewDeed()
        ' The sequence number 17 appears in the certification text as the range "17 to 17".
        TestDatabase.Execute("INSERT INTO PT55 (DocID, SeqNumber, ParcelNo, Memo) VALUES (" & docId & ", '17', '01-002', 'Sale')")
        ' The office's PT-55 legal layout (the options window's PT-55 page).
        modMain.AppOptions.SetOption("PT55LegalFormat", "[lot] [block]")
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            ' The preview outlives the document window, so it is looked up afterwards among the
            ' open forms and closed in the Finally.
            D.Field(Of BarButtonItem)(form, "tbbPT55Report").PerformClick()
        End Using
        Dim preview = Application.OpenForms.OfType(Of BrateNo.frmPreview)().Single()
        Try
            Assert.Equal("PT-55 " & Now.Year & "-000001", preview.Text)
            ' The report viewer is late-bound as Object, so Document.Pages is reached without a
            ' compile-time type.
            Dim viewer As Object = preview.Controls.Find("arView", True).Single()
            Dim pages = CType(viewer.Document.Pages, IEnumerable).Cast(Of Object)().Select(AddressOf PageText).ToList()
            Assert.Equal(2, pages.Count)
            Assert.Contains("|SMITH JOHN|", pages(0))
            Assert.Contains("|01-002|", pages(0))
            Assert.Contains("17 to 17 are the transfers", pages(1))
        Finally
            preview.Close()
        End Try
    End Sub

    ''' <summary>The first of three pages moved down changes places with the second; saving renames their files to the new order.</summary>
    <Fact>
    Public Sub PageMovedDownIsStoredInItsNewPlace()
        D.SelectFreshDatabase()
        Dim docId As Long = D.SaveNewDeed()
        Dim number As String = Now.Year & "-000001"
        Dim resourcePath = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Dim deeds = Path.Combine(resourcePath, "Images", "Deeds")
        Directory.CreateDirectory(deeds)
        ' The page widths are 30 + page × 10, giving 40, 50 and 60. A page's width identifies
        ' which image is on screen.
        For Each page In {1, 2, 3}
            Using image As New System.Drawing.Bitmap(30 + page * 10, 50)
                image.Save(Path.Combine(deeds, number & "-000" & page & ".tif"), System.Drawing.Imaging.ImageFormat.Tiff)
            End Using
            ' The image IDs are 10 + page, so pages 1 to 3 are rows 11 to 13. The file names are
            ' number-0001.tif to number-0003.tif.
            TestDatabase.Execute("INSERT INTO Images (ImageID, DocID, RelativePath, Filename, PageNumber, ImageTypeID) VALUES (" & 10 + page & ", " & docId & ", 'Deeds', '" & number & "-000" & page & ".tif', " & page & ", 1)")
        Next
        ' The resource path option points the program at the temporary folder, so the relative
        ' path 'Deeds' resolves to the bitmaps just written.
        TestDatabase.Execute("INSERT INTO Options (OptionKey, OptionValue) VALUES ('resource_path', '" & resourcePath & "')")

        ' The width reads the image shown in the document's image control, the way the asserts
        ' identify the page on screen.
        Dim width = Function(form As BrateNo.frmDocument) D.Field(Of Atalasoft.Annotate.UI.AnnotateViewer)(D.Field(Of BrateNo.DocImageControl)(form, "ImageControl"), "imgMain").Image.Width
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            D.Field(Of BarButtonItem)(form, "tbbThumbnails").PerformClick()
            ' The document is unlocked before the page is moved.
            D.Field(Of BarButtonItem)(form, "tbbUnlock").PerformClick()
            D.Field(Of SimpleButton)(form, "btnMoveImageDown").PerformClick()
            ' The moved page is still the one shown, and its width of 40 marks it as the former
            ' page 1.
            Assert.Equal(40, width(form))
            D.Field(Of BarButtonItem)(form, "tbbSave").PerformClick()
        End Using
        ' After saving, row 11, the former first page, is page 2 with a file name numbered 0002.
        ' Row 12 takes page 1 and the name numbered 0001.
        Assert.Equal(number & "-0002.tif", TestDatabase.Scalar("SELECT Filename FROM Images WHERE ImageID = 11 AND PageNumber = 2"))
        Assert.Equal(number & "-0001.tif", TestDatabase.Scalar("SELECT Filename FROM Images WHERE ImageID = 12 AND PageNumber = 1"))
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            ' On reopen the first page shown is 50 wide, the former page 2, which confirms the
            ' stored order.
            Assert.Equal(50, width(form))
        End Using
    End Sub

    ''' <summary>
    ''' The document is moved into a new department the user belongs to. That department allows
    ''' instrument 5, so the deed's primary instrument can stay the same after the move.
    ''' </summary>
    <Fact>
    Public Sub DocumentMovedToAnotherDepartmentIsStoredThereWithItsInstrument()
        D.SelectFreshDatabase()
        ' Without the UserDept and DeptInstruments rows, department 2 would be missing either the
        ' user's membership or instrument 5.
        TestDatabase.Execute("INSERT INTO Departments (DeptID, DeptName, UseAutoNumber, Active) VALUES (2, 'Vital Records', 0, 1)",
                  "INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (1, 2, 0)",
                  "INSERT INTO DeptInstruments (DeptID, InstrumentID) VALUES (2, 5)")
        Dim docId As Long = D.SaveNewDeed()
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            D.Field(Of BarButtonItem)(form, "tbbUnlock").PerformClick()
            SetupTests.WhenShown(Of BrateNo.frmChangeDepartment)(Sub(f)
                                                                    ' The chooser's handler is registered before the
                                                                    ' toolbar click that opens it. It selects department
                                                                    ' 2 by value and confirms.
                                                                    OptionsTests.Find(Of ComboBox)(f, "cboDepartments").SelectedValue = 2
                                                                    OptionsTests.Find(Of Button)(f, "btnOK").PerformClick()
                                                                End Sub)
            D.Field(Of BarButtonItem)(form, "tbbChangeDepartment").PerformClick()
            D.Field(Of BarButtonItem)(form, "tbbSave").PerformClick()
        End Using
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT DepartmentID FROM Documents WHERE DocID = " & docId)))
        ' The primary instrument is still 5, the one department 2 was given.
        Assert.Equal(5L, CLng(TestDatabase.Scalar("SELECT InstrumentID FROM DocInstruments WHERE IsPrimary = 1 AND DocID = " & docId)))
    End Sub

    ''' <summary>A new document copies another's grantor and legal; copying again adds neither twice.</summary>
    <Fact>
    Public Sub FieldsCopiedFromAnotherDocumentAreSavedWithTheNewOneOnce()
        D.SelectFreshDatabase()
        D.SaveNewDeed()
        Dim docId As Long
        Using form As New BrateNo.frmDocument
            form.Show()
            ' Instrument 5 is chosen first, the instrument the tests above work with for the saved
            ' deed.
            D.Field(Of ComboBox)(form, "cboInstrument").SelectedValue = 5
            ' Fields are copied twice from the same source number. GROUP_CONCAT below would show a
            ' duplicate as two comma-joined values, so a single value proves nothing was added
            ' twice.
            For Each attempt In {1, 2}
                SetupTests.WhenShown(Of BrateNo.frmCopyFields)(Sub(f)
                                                                   ' This year's first document number is the deed
                                                                   ' saved at the start of the test.
                                                                   OptionsTests.Find(Of TextBox)(f, "txtDocNumber").Text = Now.Year & "-000001"
                                                                   OptionsTests.Find(Of Button)(f, "btnOK").PerformClick()
                                                               End Sub)
                D.Field(Of BarButtonItem)(form, "tbbCopyFields").PerformClick()
            Next
            D.Field(Of BarButtonItem)(form, "tbbSave").PerformClick()
            docId = form.lDocID
        End Using
        Assert.Equal("SMITH JOHN", TestDatabase.Scalar("SELECT GROUP_CONCAT(PartyName) FROM Parties WHERE DocID = " & docId))
        Assert.Equal("12", TestDatabase.Scalar("SELECT GROUP_CONCAT(Legal) FROM Legals WHERE DocID = " & docId))
    End Sub

    ''' <summary>
    ''' Map It opens the office's GIS URL with the selected parcel's number; the address goes to the
    ''' desktop's xdg-open, here a script on PATH that writes down what it is handed.
    ''' </summary>
    <Fact>
    Public Sub MapItOpensTheGisUrlForTheSelectedParcel()
        D.SelectFreshDatabase()
        Dim docId As Long = D.SaveNewDeed()
        ' The parcel number contains a space, and it must arrive in the URL encoded as %20.
        TestDatabase.Execute("INSERT INTO AssessorNumbers (DocID, AssessorNumber, Sort) VALUES (" & docId & ", '01-002 A', 1)")
        modMain.AppOptions.SetOption("webfusion_url", "https://gis.example.org/parcel?id=")
        Dim folder = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim opened = Path.Combine(folder, "opened")
        ' The script writes to a .part file and then renames it. The output file therefore only
        ' exists once it is complete, which is what the wait below polls for.
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & ".part"" && mv """ & opened & ".part"" """ & opened & """" & vbLf)
        ' Without the execute bit, the script on PATH could not be run.
        Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        Dim searchPath = Environment.GetEnvironmentVariable("PATH")
        ' The folder is put first on PATH, so the script is found before any system program of the
        ' same name. The old PATH is restored in the Finally.
        Environment.SetEnvironmentVariable("PATH", folder & Path.PathSeparator & searchPath)
        Try
            Using form As New BrateNo.frmDocument
                form.OpenDoc(docId)
                form.Show()
                D.Field(Of DevExpress.XtraTab.XtraTabControl)(form, "tabSections").SelectedTabPage = D.Field(Of DevExpress.XtraTab.XtraTabPage)(form, "tabAssessors")
                D.Field(Of ListView)(form, "lvwAssessors").Items(0).Selected = True
                D.Field(Of Button)(form, "btnMap").PerformClick()
            End Using
            ' The opener runs as a separate process, so the test waits for its output file instead
            ' of reading it at once.
            RegistrationsTests.WaitFor(Function() File.Exists(opened))
        Finally
            Environment.SetEnvironmentVariable("PATH", searchPath)
        End Try
        Assert.Equal("https://gis.example.org/parcel?id=01-002%20A", File.ReadAllText(opened).Trim())
    End Sub

    ''' <summary>The return-to edited from the fees tab is shown there, saved with the document and shown again when it is reopened.</summary>
    <Fact>
    Public Sub ReturnToEditedIsSavedAndShownWhenTheDocumentIsReopened()
        D.SelectFreshDatabase()
        ' The fee tab, where the return-to editor sits, is switched on for instrument 5.
        TestDatabase.Execute("UPDATE Instruments SET ShowFeeTab = 1 WHERE InstrumentID = 5")
        Dim docId As Long = D.SaveNewDeed()
        Dim entered = {"ACME TITLE", "12 MAIN ST", "SUITE 4", "SPRINGFIELD", "IL", "62701"}
        ' The label shows one line per field, except city, state and zip, which share the last
        ' line as "city, state zip".
        Dim shown = "ACME TITLE" & vbCrLf & "12 MAIN ST" & vbCrLf & "SUITE 4" & vbCrLf & "SPRINGFIELD, IL 62701"
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            D.Field(Of BarButtonItem)(form, "tbbUnlock").PerformClick()
            D.Field(Of DevExpress.XtraTab.XtraTabControl)(form, "tabSections").SelectedTabPage = D.Field(Of DevExpress.XtraTab.XtraTabPage)(form, "tabFees")
            SetupTests.WhenShown(Of BrateNo.frmReturnTo)(Sub(f)
                                                             ' The six text boxes are paired in order with the
                                                             ' six entered values.
                                                             For Each box In {"txtName", "txtAddress1", "txtAddress2", "txtCity", "txtState", "txtZip"}.Zip(entered, Function(name, text) New With {name, text})
                                                                 OptionsTests.Find(Of TextBox)(f, box.name).Text = box.text
                                                             Next
                                                             OptionsTests.Find(Of Button)(f, "btnOK").PerformClick()
                                                         End Sub)
            D.Field(Of Button)(form, "btnEditReturnTo").PerformClick()
            Assert.Equal(shown, D.Field(Of Label)(form, "lblReturnTo").Text)
            D.Field(Of BarButtonItem)(form, "tbbSave").PerformClick()
        End Using
        ' Each entered value is stored in its own Documents column, in the same order as the
        ' array.
        Assert.Equal(String.Join("|", entered), TestDatabase.Scalar("SELECT ReturnTo || '|' || ReturnAdd1 || '|' || ReturnAdd2 || '|' || ReturnCity || '|' || ReturnState || '|' || ReturnZip FROM Documents WHERE DocID = " & docId))
        Using form As New BrateNo.frmDocument
            form.OpenDoc(docId)
            form.Show()
            Assert.Equal(shown, D.Field(Of Label)(form, "lblReturnTo").Text)
        End Using
    End Sub

    ''' <summary>The jobs the printer has taken, done or not (CUPS).</summary>
    Friend Shared Function PrinterJobs(ByVal printer As String) As Integer
        ' lpstat lists the jobs on the printer, both completed and not, with -W all. Standard
        ' output is redirected so it can be read here.
        Using lpstat = Process.Start(New ProcessStartInfo("lpstat", "-W all -o " & printer) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Each job is one non-empty output line, so the line count is the job count.
            Return lpstat.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        End Using
    End Function

    ''' <summary>
    ''' A document label for this year's first number is sent to the first printer in the chooser,
    ''' and one more job must appear on that printer. Close must then dispose the window.
    ''' </summary>
    <Fact>
    Public Sub DocumentLabelFromTheFileMenuPrintsOnThePrinterChosenAndTheWindowCloses()
        D.SelectFreshDatabase()
        D.SaveNewDeed()
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            SetupTests.MenuItem(main, "Print Document Labels").PerformClick()
            Dim form = main.MdiChildren.OfType(Of BrateNo.frmPrintLabels)().Single()
            OptionsTests.Find(Of TextBox)(form, "txtDocFrom").Text = Now.Year & "-000001"
            Dim printer As String = Nothing
            ' The handler records the chosen printer's name, so the jobs can be counted on that
            ' same printer.
            SetupTests.WhenShown(Of BrateNo.frmPrinter)(Sub(f)
                                                            OptionsTests.Find(Of ComboBox)(f, "cboPrinters").SelectedIndex = 0
                                                            printer = OptionsTests.Find(Of ComboBox)(f, "cboPrinters").Text
                                                            OptionsTests.Find(Of Button)(f, "btnOK").PerformClick()
                                                        End Sub)
            Dim printerBox = OptionsTests.Find(Of ButtonEdit)(form, "txtDocLabelPrinter")
            ' The first button of the printer box opens the printer chooser, whose handler is
            ' registered just above.
            printerBox.PerformButtonClick(printerBox.Properties.Buttons(0))
            ' The job count is taken before printing, so exactly one new job is expected
            ' afterwards.
            Dim jobs As Integer = PrinterJobs(printer)

            OptionsTests.Find(Of Button)(form, "btnPrint").PerformClick()
            Assert.Equal(jobs + 1, PrinterJobs(printer))

            OptionsTests.Find(Of Button)(form, "btnClose").PerformClick()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    ''' <summary>
    ''' Confirming the first printer in the chooser leaves its printer definition with a non-empty
    ''' paper size.
    ''' </summary>
    <Fact>
    Public Sub PrinterChosenForLabelsKeepsAPaperSize()
        Using chooser As New BrateNo.frmPrinter
            chooser.Show()
            OptionsTests.Find(Of ComboBox)(chooser, "cboPrinters").SelectedIndex = 0
            OptionsTests.Find(Of Button)(chooser, "btnOK").PerformClick()
            Assert.NotEqual("", chooser.PrinterDef.PaperSize)
        End Using
    End Sub

    ''' <summary>
    ''' Any warning list that appears is closed by the handler. After a print without override, the
    ''' label list must stay disabled.
    ''' </summary>
    <Fact>
    Public Sub LabelListStaysOffAfterAPrintWithoutOverride()
        D.SelectFreshDatabase()
        ' The handler is disposed by the Using block together with the form.
        Using form As New BrateNo.frmPrintLabels, refused = SetupTests.WhenShown(Of BrateNo.frmWarnList)(Sub(warnings) warnings.Close())
            form.Show()
            OptionsTests.Find(Of Button)(form, "btnPrint").PerformClick()
            Assert.False(OptionsTests.Find(Of ComboBox)(form, "cboLabels").Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Each num{...} field is shown with group separators and two decimals: 1234.5 becomes 1,234.50
    ''' and 20 becomes 20.00. The text around the fields is kept as it is.
    ''' </summary>
    <Fact>
    Public Sub LabelTextFormatsEachAmountOnALine()
        D.SelectFreshDatabase()
        Assert.Equal("Fee 1,234.50 paid 20.00", New BrateNo.LabelDefinition().FormatFields("Fee num{1234.5} paid num{20}"))
    End Sub

End Class
