Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The options window (frmOptions, Setup > Global Options): what it saves is read back when it opens
''' again and by the windows that read those options; the checks it makes before it saves. Needs a
''' display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class GlobalOptionsTests

    ''' <summary>
    ''' Opens the options window through the main menu or directly, sets values on its pages and
    ''' saves with OK. It then checks the stored options and the other windows that read them. Each
    ''' dialog is answered by a handler handed to SetupTests.WhenShown ahead of the click that opens
    ''' that dialog. A nested dialog's handler is handed over inside the outer handler, before the
    ''' button that opens it. Controls are reached by name through the Find and Member helpers of
    ''' other test classes. Each test starts from a fresh database, and SelectOptionsDatabase also
    ''' stores an existing resource folder so that OK is not refused for the path.
    ''' </summary>
    <Fact>
    Public Sub OptionsSavedInTheWindowAreShownAgainAndTakeEffect()
        DocumentFormTests.SelectFreshDatabase()
        ' A current connection is set so windows that read it find one; the resources folder lives
        ' under the data folder so the resource path check passes.
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        Dim resources = Path.Combine(SqlServer.SqliteFiles.DataFolder, "resources")
        ' CreateDirectory does nothing when the folder already exists, so repeated runs on the
        ' same data folder still work.
        Directory.CreateDirectory(resources)

        Dim shownAgain As String() = Nothing
        Using main As New BrateNo.frmMain
            ' MainForm is set so code that reaches the main window through the module finds this
            ' one.
            modMain.MainForm = main
            main.Show()
            ' The menu item is fetched once and clicked twice: first to set the options, then to
            ' read them back in a new window.
            Dim globalOptions = SetupTests.MenuItem(main, "Global Options")

            SetupTests.WhenShown(Of BrateNo.frmOptions)(
                Sub(options)
                    ' Three township and range digits are what later let the document window keep
                    ' three-digit values.
                    OptionsTests.Find(Of TextBox)(options, "txtTwpDigits").Text = "3"
                    OptionsTests.Find(Of TextBox)(options, "txtRgeDigits").Text = "3"
                    OptionsTests.Find(Of Control)(options, "txtResourcePath").Text = resources
                    ' The holiday handler is handed over inside the options handler, before the
                    ' add button opens the holiday form.
                    SetupTests.WhenShown(Of BrateNo.frmHoliday)(
                        Sub(holiday)
                            OptionsTests.Find(Of TextBox)(holiday, "NameTextBox").Text = "Martin Luther King Day"
                            ' A weekday rule made of week, day and month, listed later as "Third
                            ' Monday of January".
                            OptionsTests.Find(Of RadioButton)(holiday, "WeekdayRadioButton").Checked = True
                            OptionsTests.Find(Of ComboBox)(holiday, "WeekComboBox").SelectedItem = "Third"
                            OptionsTests.Find(Of ComboBox)(holiday, "DayOfWeekComboBox").SelectedItem = "Monday"
                            OptionsTests.Find(Of ComboBox)(holiday, "MonthComboBox").SelectedItem = "January"
                            OptionsTests.Find(Of Button)(holiday, "OKButton").PerformClick()
                        End Sub)
                    ' The user picks the Holidays page in the navigator and adds one there.
                    BatchScanTests.Member(Of Control)(options, "Navigator").Controls.OfType(Of Button)().Single(Function(b) b.Text = "Holidays").PerformClick()
                    ' The add button is pressed only after the Holidays page is picked, following
                    ' the user's path.
                    OptionsTests.Find(Of Button)(options, "btnAddHoliday").PerformClick()
                    ' OK saves and closes, so the second menu click opens a new window that reads
                    ' everything from storage.
                    OptionsTests.Find(Of Button)(options, "btnOK").PerformClick()
                End Sub)
            globalOptions.PerformClick()

            SetupTests.WhenShown(Of BrateNo.frmOptions)(
                Sub(options)
                    ' Single fails if the holiday was saved twice or not at all.
                    Dim holiday = OptionsTests.Find(Of ListView)(options, "lvwHolidays").Items.Cast(Of ListViewItem).Single()
                    shownAgain = {OptionsTests.Find(Of TextBox)(options, "txtTwpDigits").Text, OptionsTests.Find(Of TextBox)(options, "txtRgeDigits").Text,
                                  OptionsTests.Find(Of Control)(options, "txtResourcePath").Text, holiday.Text, holiday.SubItems(1).Text}
                    ' Closed rather than confirmed, so this pass stores nothing.
                    options.Close()
                End Sub)
            globalOptions.PerformClick()
        End Using
        ' shownAgain stays Nothing if the second window never showed, so the comparison then
        ' fails.
        Assert.Equal({"3", "3", resources, "Martin Luther King Day", "Third Monday of January"}, shownAgain)
        ' The resource path is also read straight from the stored options, not only from the
        ' window.
        Assert.Equal(resources, modMain.AppOptions.GetOption("resource_path"))

        ' The turnaround report leaves the holiday out of the working days: from Friday 16 January
        ' 2026 to the Tuesday after the third Monday, one.
        Using report As New BrateNo.frmTurnAroundTimeReport
            ' GetWorkingDays is private, so it is reached by reflection with non-public instance
            ' binding.
            Dim workingDays = GetType(BrateNo.frmTurnAroundTimeReport).GetMethod("GetWorkingDays", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            ' The count rests on the holiday just saved: without it the Monday would count as a
            ' working day too.
            Assert.Equal(1, CInt(workingDays.Invoke(report, New Object() {#1/16/2026#, #1/20/2026#})))
        End Using

        ' The document window takes a three-digit township and range into its legals; the user goes on
        ' past its note that the TRS is not in the lookup table.
        Dim warnings As String() = Nothing
        ' The warning handler is the first resource of the Using, so it is in place before the
        ' legal is added; warnings stays Nothing if no list appears.
        Using answer = SetupTests.WhenShown(Of BrateNo.frmWarnList)(Sub(warnList)
                                                                        warnings = OptionsTests.Find(Of ListView)(warnList, "lvWarnings").Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                                                                        Dim goOn = OptionsTests.Find(Of Button)(warnList, "btnContinue")
                                                                        If goOn.Enabled Then goOn.PerformClick() Else warnList.Close()
                                                                    End Sub),
              document As New BrateNo.frmDocument
            document.Show()
            ' The legal fields are on the legal tab, which is selected first as a user would.
            BatchScanTests.Member(Of DevExpress.XtraTab.XtraTabControl)(document, "tabSections").SelectedTabPage = BatchScanTests.Member(Of DevExpress.XtraTab.XtraTabPage)(document, "tabLegal")
            BatchScanTests.Member(Of DevExpress.XtraEditors.SimpleButton)(document, "btnLegalNew").PerformClick()
            BatchScanTests.Member(Of TextBox)(document, "txtTwp").Text = "123"
            BatchScanTests.Member(Of TextBox)(document, "txtRge").Text = "456"
            BatchScanTests.Member(Of TextBox)(document, "txtSec").Text = "7"
            ' Adding checks the township, range and section against the lookup table and raises
            ' the warning list; continuing there lets the legal be added.
            BatchScanTests.Member(Of DevExpress.XtraEditors.SimpleButton)(document, "btnLegalAdd").PerformClick()
            ' The list item's Tag carries the LegalInfo, and its township and range keep all three
            ' digits.
            Dim legal = DirectCast(BatchScanTests.Member(Of ListView)(document, "lvwLegals").Items.Cast(Of ListViewItem).Single().Tag, BrateNo.EnumsAndStructs.LegalInfo)
            Assert.Equal({"123", "456"}, {legal.Twp, legal.Rge})
        End Using
        ' The message is checked after the Using, once the handler has captured it.
        Assert.Equal({"TRS combination (Twp: 123, Rge: 456, Sec: 7) does not exist."}, warnings)
    End Sub

    ''' <summary>A fresh database with a resource folder the window accepts.</summary>
    Private Shared Sub SelectOptionsDatabase()
        DocumentFormTests.SelectFreshDatabase()
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        ' The resource path points at the data folder, which exists, so the path check does not
        ' stop OK unless a test changes it.
        modMain.AppOptions.SetOption("resource_path", SqlServer.SqliteFiles.DataFolder)
    End Sub

    <Fact>
    Public Sub EachOptionPageShowsItsStoredOptionsWhenFirstPickedAndIsSavedWithTheWindow()
        ' Each option key is paired with a value its page should show; the department options
        ' store ID 1, which the pages show by name as Recording.
        Dim stored As New Dictionary(Of String, String) From {
            {"AutoIndexPath", "/scans/autoindex"}, {"birthdeath_security_paper_number_format", "B-[inc:6]"},
            {"business_registration_deptid", "1"}, {"concealed_license_deptid", "1"}, {"mortgage_disclaimer", "Not a title search."},
            {"TitlesAutoNumberFormat", "T-[inc:5]"}, {"eRecording_DeedTaxFormula", "[consideration] * 0.002"}, {"public_printing_department", "1"}}
        SelectOptionsDatabase()
        For Each pair In stored
            modMain.AppOptions.SetOption(pair.Key, pair.Value)
        Next
        ' A recorder term, so the past recorders list has a first item to read.
        TestDatabase.Execute("INSERT INTO RecorderTermHistory (Name, TermStart) VALUES ('Ann Berg', '2001-01-02 00:00:00')")
        Using options As New BrateNo.frmOptions
            options.Show()
            ' Each page picked in the navigator (the licence check is left behind) and the box that
            ' shows one of its options.
            Dim pages = {({"navAutoIndex", "AutoIndexingOptionControl1", "txtAutoIndexImagePath"}), ({"navBirthDeath", "BirthAndDeathOptionControl1", "BirthNumberFormatTextBox"}),
                         ({"navBusinessRegistrations", "BusinessRegistrationsOptionControl1", "DepartmentComboBox"}), ({"navConcealedLicenses", "ConcealedLicensesOptionControl1", "DepartmentComboBox"}),
                         ({"navMortgageRegistration", "MortgageRegistrationsOptionControl1", "txtMortgageDisclaimer"}), ({"navTitles", "TitlesOptionControl1", "TitlesAutoNumberFormatText"}),
                         ({"naveRecording", "ERecordingOptionControl1", "txtDeedTaxFormula"}), ({"NavigatorGroupPublicPrinting", "PublicPrintingOptionsControl", "ComboBoxDepartments"}),
                         ({"navPastRecorders", "PastRecordersOptionControl1", "PastRecordersListView"})}
            ' Each entry in pages names the navigator item, the page control and the control whose
            ' text is read.
            Dim shown As New List(Of String)
            For Each page In pages
                ' Selecting the navigator item is what shows the page and makes it read its stored
                ' options.
                BatchScanTests.Member(Of Object)(options, "Navigator").SelectedItem = BatchScanTests.Member(Of Object)(options, page(0))
                Dim box = OptionsTests.Find(Of Control)(BatchScanTests.Member(Of Control)(options, page(1)), page(2))
                ' The public printing page reads its options in the background.
                Dim waited = Stopwatch.StartNew()
                ' While the box is empty, messages are pumped with DoEvents for up to five seconds
                ' so the background read can reach the control.
                While box.Text = "" AndAlso waited.ElapsedMilliseconds < 5000
                    Application.DoEvents()
                End While
                ' A ListView's Text is not its items, so the first item's text is read instead.
                shown.Add(If(TypeOf box Is ListView, CType(box, ListView).Items(0).Text, box.Text))
            Next
            Assert.Equal({"/scans/autoindex", "B-[inc:6]", "Recording", "Recording", "Not a title search.", "T-[inc:5]", "[consideration] * 0.002", "Recording", "Ann Berg"}, shown)

            ' Only the disclaimer is changed; the department option read back after saving still
            ' holds its 1.
            OptionsTests.Find(Of TextBox)(BatchScanTests.Member(Of Control)(options, "MortgageRegistrationsOptionControl1"), "txtMortgageDisclaimer").Text = "Not a title opinion."
            OptionsTests.Find(Of Button)(options, "btnOK").PerformClick()
        End Using
        Assert.Equal("Not a title opinion.", modMain.AppOptions.GetOption("mortgage_disclaimer"))
        Assert.Equal("1", modMain.AppOptions.GetOption("public_printing_department"))
    End Sub

    <Fact>
    Public Sub TheBirthAndDeathPageOpensWhenItsStoredDepartmentsAreNoLongerActive()
        SelectOptionsDatabase()
        ' Department 7 exists but is inactive (Active 0), and both the birth and the death options
        ' point at it.
        TestDatabase.Execute("INSERT INTO Departments (DeptID, DeptName, Active) VALUES (7, 'Vital Records', 0)")
        modMain.AppOptions.SetOption("birthdeath_birthdepartment", "7")
        modMain.AppOptions.SetOption("birthdeath_deathdepartment", "7")
        Using options As New BrateNo.frmOptions
            options.Show()
            BatchScanTests.Member(Of Object)(options, "Navigator").SelectedItem = BatchScanTests.Member(Of Object)(options, "navBirthDeath")
            Dim page = BatchScanTests.Member(Of Control)(options, "BirthAndDeathOptionControl1")
            ' Neither box selects the inactive department, and the page opened without throwing.
            Assert.Equal("", OptionsTests.Find(Of ComboBox)(page, "BirthDepartmentComboBox").Text)
            Assert.Equal("", OptionsTests.Find(Of ComboBox)(page, "DeathDepartmentComboBox").Text)
        End Using
    End Sub

    ''' <summary>Presses OK and answers the list of warnings the window shows, if any; their texts.</summary>
    Private Shared Function PressOK(options As BrateNo.frmOptions, goOn As Boolean) As String()
        ' Starts empty, so a save that raises no warning list returns an empty array, not Nothing.
        Dim warnings As String() = {}
        Using answer = SetupTests.WhenShown(Of BrateNo.frmWarnList)(Sub(warnList)
                                                                        warnings = OptionsTests.Find(Of ListView)(warnList, "lvWarnings").Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
                                                                        Dim continueButton = OptionsTests.Find(Of Button)(warnList, "btnContinue")
                                                                        ' Continue is pressed only when asked and enabled;
                                                                        ' otherwise the list is closed and the user is back
                                                                        ' in the options window.
                                                                        If goOn AndAlso continueButton.Enabled Then continueButton.PerformClick() Else warnList.Close()
                                                                    End Sub)
            ' The warning handler is scoped by the Using around this one click.
            OptionsTests.Find(Of Button)(options, "btnOK").PerformClick()
        End Using
        Return warnings
    End Function

    <Fact>
    Public Sub WindowChecksItsValuesBeforeItSaves()
        SelectOptionsDatabase()
        Using options As New BrateNo.frmOptions
            options.Show()
            ' Read as a Control because only its Text is needed.
            Dim resourcePath = OptionsTests.Find(Of Control)(options, "txtResourcePath")
            Dim gisUrl = OptionsTests.Find(Of TextBox)(options, "txtWebfusionURL")
            Dim twpDigits = OptionsTests.Find(Of TextBox)(options, "txtTwpDigits")

            ' A resource folder that does not exist is refused with the window's message; the user
            ' may go back, and nothing is saved.
            resourcePath.Text = "/no/such/folder"
            twpDigits.Text = "3"
            ' Going back keeps the window open, and max_twp_digits is still empty although 3 was
            ' typed.
            Assert.Equal({"Resource Path (/no/such/folder) does not exist."}, PressOK(options, False))
            Assert.True(options.Visible)
            Assert.Equal("", modMain.AppOptions.GetOption("max_twp_digits"))

            ' A default record time chosen but left empty, watermarks by default with no text and a
            ' GIS address that is no URL must be mended: the user cannot go on.
            resourcePath.Text = SqlServer.SqliteFiles.DataFolder
            OptionsTests.Find(Of RadioButton)(options, "radDIDefaultRecTime").Checked = True
            OptionsTests.Find(Of CheckBox)(options, "IncludeDefaultWatermarkCheckBox").Checked = True
            gisUrl.Text = "gis server/map"
            ' The three messages come together in this order, and Continue is not pressed even
            ' though goOn is True.
            Assert.Equal({"No default record time entered.", "Watermark text must have a value if including watermarks by default.", "The GIS URL is not properly formed."}, PressOK(options, True))
            Assert.True(options.Visible)

            ' Mended, the window saves; a GIS address without its scheme is taken as http, and a
            ' digit count that is no number is kept as 0.
            OptionsTests.Find(Of RadioButton)(options, "radDINoDefault").Checked = True
            OptionsTests.Find(Of TextBox)(options, "WatermarkTextTextBox").Text = "COPY"
            gisUrl.Text = "gis.example.org/map"
            twpDigits.Text = "three"
            ' No warnings are raised, and the window hides after saving.
            Assert.Empty(PressOK(options, True))
            Assert.False(options.Visible)
        End Using
        Assert.Equal("http://gis.example.org/map", modMain.AppOptions.GetOption("webfusion_url"))
        ' The digit option is now stored, unlike after the refused save earlier.
        Assert.Equal("0", modMain.AppOptions.GetOption("max_twp_digits"))
    End Sub

    <Fact>
    Public Sub MortgageNamesTypedThatMatchNoEntryAreSavedEmptyWithTheOtherOptions()
        SelectOptionsDatabase()
        Using options As New BrateNo.frmOptions
            options.Show()
            BatchScanTests.Member(Of Object)(options, "Navigator").SelectedItem = BatchScanTests.Member(Of Object)(options, "navMortgageRegistration")
            Dim page = BatchScanTests.Member(Of Control)(options, "MortgageRegistrationsOptionControl1")
            ' Typed text that matches no list entry leaves the combo with no selected item.
            OptionsTests.Find(Of ComboBox)(page, "cboMortgageRegInst").Text = "NO SUCH INSTRUMENT"
            OptionsTests.Find(Of ComboBox)(page, "cboMortgageFeeInput").Text = "No such input"
            OptionsTests.Find(Of TextBox)(page, "txtMortgageDisclaimer").Text = "Not a title opinion."
            ' The unmatched names do not stop OK from saving.
            OptionsTests.Find(Of Button)(options, "btnOK").PerformClick()
        End Using
        ' Both unmatched choices are stored as empty strings, while the disclaimer is stored as
        ' typed.
        Assert.Equal({"", "", "Not a title opinion."}, {"mortgage_reg_fee_inst", "mortgage_fee_input", "mortgage_disclaimer"}.Select(Function(o) modMain.AppOptions.GetOption(o)))
    End Sub

End Class
