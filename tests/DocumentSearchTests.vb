Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' File > Search Documents (frmDocSearch) and the windows that reach the search or the document
''' opener: the historical index, the conversion review; and the marriage lookup value editor.
''' Needs a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class DocumentSearchTests

    Friend Shared Function ResultsBarItem(ByVal search As Control, ByVal name As String) As ToolStripItem
        Return OptionsTests.Find(Of BrateNo.Controls.GridSearchControls.DocumentSearchControl)(search, "DocumentSearch1").Controls.OfType(Of ToolStrip)().Single().Items(name)
    End Function

    ''' <summary>
    ''' The two recorded documents of ExportImportTests (Recorder, book 12 pages 345 and 346) in the
    ''' user's departments, a third in the user's Clerk department and a fourth in a department not
    ''' the user's; the search window opened from the File menu.
    ''' </summary>
    Private Shared Function RecordDocumentsOfThreeDepartments() As String
        DocumentFormTests.StartTheProgramOnce()
        Dim resourcePath = ExportImportTests._RecordTwoDocuments(ExportImportTests._NewFolder())
        TestDatabase.Execute(
            "INSERT INTO Departments (DeptID, DeptName, Active) VALUES (102, 'Clerk', 1)",
            "INSERT INTO Departments (DeptID, DeptName, Active) VALUES (103, 'Assessor', 1)",
            "INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (1, 101, 0)",
            "INSERT INTO UserDept (UserID, DeptID, [Default]) VALUES (1, 102, 0)",
            "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages) VALUES (103, '2024-000103', 102, '2024-03-08 09:00:00', '2024-03-08 09:00:00', 1)",
            "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, CreateDateTime, Pages) VALUES (104, '2024-000104', 103, '2024-03-08 09:30:00', '2024-03-08 09:30:00', 1)",
            "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (103, 102, 1, '13', '1')",
            "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary, Book, Page) VALUES (104, 102, 1, '13', '2')")
        Return resourcePath
    End Function

    Friend Shared Function Search(ByVal form As Form, ByVal numberFrom As String, ByVal numberTo As String, ByVal book As String, ByVal page As String, ByVal department As String) As String()
        OptionsTests.Find(Of TextBox)(form, "DocNumberFrom").Text = numberFrom
        OptionsTests.Find(Of TextBox)(form, "DocNumberTo").Text = numberTo
        OptionsTests.Find(Of TextBox)(form, "Book").Text = book
        OptionsTests.Find(Of TextBox)(form, "Page").Text = page
        OptionsTests.Find(Of ComboBox)(form, "DeptList").Text = department
        OptionsTests.Find(Of Button)(form, "SearchButton").PerformClick()
        Return OptionsTests.Find(Of BrateNo.Controls.GridSearchControls.DocumentSearchControl)(form, "DocumentSearch1").Results.Select(Function(r) r.DocNumber).ToArray()
    End Function

    ''' <summary>
    ''' The user's documents found by number range (all departments of the user's), by book and
    ''' page, and by department; a search that finds nothing says so; one found is opened.
    ''' </summary>
    <Fact>
    Public Sub SearchDocumentsFindsByNumbersBookAndPageAndDepartmentAndOpensOne()
        RecordDocumentsOfThreeDepartments()
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            Dim fileMenu = CType(main.Controls.OfType(Of MenuStrip)().Single().Items("FileMenu"), ToolStripMenuItem)
            fileMenu.DropDownItems("SearchDocumentsMenuItem").PerformClick()
            Dim form = main.MdiChildren.OfType(Of BrateNo.frmDocSearch)().Single()

            Assert.Equal({"2024-000101", "2024-000102", "2024-000103"}, Search(form, "2024-000101", "2024-000104", "", "", "All Departments"))
            Dim first = OptionsTests.Find(Of BrateNo.Controls.GridSearchControls.DocumentSearchControl)(form, "DocumentSearch1").Results(0)
            Assert.Equal({"SMITH JOHN", "JONES MARY", "Warranty Deed", "Recorder"}, {first.Grantor, first.Grantee, first.Instrument, first.Department})
            Assert.Equal({"2024-000102"}, Search(form, "", "", "12", "346", "All Departments"))
            Assert.Empty(Search(form, "1999-000001", "", "", "", "All Departments"))
            Assert.Equal("No documents were found.", ResultsBarItem(form, "ResultsLabel").Text)

            Assert.Equal({"2024-000103"}, Search(form, "", "", "", "", "Clerk"))
            ResultsBarItem(form, "OpenButton").PerformClick()
            Assert.Equal(103L, CLng(main.MdiChildren.OfType(Of BrateNo.frmDocument)().Single().lDocID))
        End Using
        modMain.MainForm = Nothing
    End Sub

    ''' <summary>
    ''' Email Images on the results: the documents found go to the email window, which sends their
    ''' page images to the mail server of the user's settings (one on this machine).
    ''' </summary>
    <Fact>
    Public Sub FoundDocumentsPageImagesAreEmailedToTheUsersMailServer()
        RecordDocumentsOfThreeDepartments()
        Dim server As New ExportImportTests.LocalSmtpServer
        modMain.AppOptions.SetOptionByUser("email_server", 1, "localhost")
        modMain.AppOptions.SetOptionByUser("email_port", 1, server.Port.ToString())
        modMain.AppOptions.SetOptionByUser("email_address", 1, "recorder@county.test")
        Dim fill As New Timer With {.Interval = 100}
        AddHandler fill.Tick, Sub()
                                  Dim email = Application.OpenForms.OfType(Of BrateNo.Forms.ImportExportEmail.EmailSearchResultsImagesForm)().FirstOrDefault()
                                  If email Is Nothing OrElse OptionsTests.Find(Of ComboBox)(email, "ComboBoxMaxMessageSize").Items.Count = 0 Then Return
                                  fill.Stop()
                                  OptionsTests.Find(Of RadioButton)(email, "RadioButtonSendFromAllDocuments").Checked = True
                                  OptionsTests.Find(Of TextBox)(email, "TextBoxTo").Text = "clerk@title.test"
                                  OptionsTests.Find(Of TextBox)(email, "TextBoxSubject").Text = "Book 12"
                                  OptionsTests.Find(Of Button)(email, "ButtonSend").PerformClick()
                              End Sub
        Using form As New BrateNo.frmDocSearch
            form.Show()
            Assert.Equal({"2024-000101", "2024-000102"}, Search(form, "", "", "12", "", "Recorder"))
            fill.Start()
            ResultsBarItem(form, "EmailButton").PerformClick()
        End Using
        fill.Stop()

        Dim message = server.ReceivedMessage()
        Assert.Contains("Subject: Book 12", message)
        Assert.Contains("2024-000101-0001.tif", message)
    End Sub

    ''' <summary>
    ''' Export... on the results hands the documents found to the export window as its grid contents;
    ''' its Export writes them (the page images) by the profile.
    ''' </summary>
    <Fact>
    Public Sub FoundDocumentsAreTheExportWindowsGridContentsAndAreExported()
        Dim target = Path.Combine(RecordDocumentsOfThreeDepartments(), "dest")
        Using form As New BrateNo.frmDocSearch
            form.Show()
            Assert.Equal({"2024-000101", "2024-000102"}, Search(form, "", "", "12", "", "Recorder"))
            ResultsBarItem(form, "ExportButton").PerformClick()
        End Using
        Using export = Application.OpenForms.OfType(Of BrateNo.frmExport)().Single()
            Dim docs = CType(GetType(BrateNo.frmExport).GetField("Docs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(export), Collection)
            Assert.Equal({"101", "102"}, docs.Cast(Of String)())
            Assert.True(OptionsTests.Find(Of RadioButton)(export, "radGridContents").Checked)
            OptionsTests.Find(Of TextBox)(export, "txtPath").Text = target
            OptionsTests.Find(Of Button)(export, "btnExport").PerformClick()
        End Using
        Assert.Equal({Path.Combine(target, "Export", "Recorder", "2024", "Mar", "07", "2024-000101-0001.tif")}, Directory.GetFiles(target, "*.tif", SearchOption.AllDirectories))
    End Sub

    ''' <summary>
    ''' The historical index lists its listings and shows a listing's page, the placeholder when the
    ''' file is missing; a search by book matching several documents opens the document search with
    ''' them listed.
    ''' </summary>
    <Fact>
    Public Sub HistoricalIndexShowsAListingsPageAndSearchesTheDocuments()
        RecordDocumentsOfThreeDepartments()
        TestDatabase.Execute(
            "INSERT INTO HistoricalIndexListings (HistoricalIndexListingId, Name) VALUES (1, 'Plat Book A')",
            "INSERT INTO HistoricalIndexImages (HistoricalIndexListingId, RelativePath, FileName, PageNumber) VALUES (1, 'Plats', 'a-0001.tif', 1)")
        Using form As New BrateNo.HistoricalIndexForm
            form.Show()
            Dim listings = OptionsTests.Find(Of ListView)(form, "CurrentListingListView")
            Assert.Equal({"Plat Book A"}, listings.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            listings.Items(0).Selected = True
            listings.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(listings, {EventArgs.Empty})
            Dim viewer = OptionsTests.Find(Of Atalasoft.Imaging.WinControls.ImageViewer)(form, "imgMain")
            Assert.Equal(New System.Drawing.Size(850, 1100), viewer.Image.Size)

            OptionsTests.Find(Of ComboBox)(form, "BookComboBox").Text = "12"
            OptionsTests.Find(Of Button)(form, "SearchButton").PerformClick()
            Dim search = Application.OpenForms.OfType(Of BrateNo.frmDocSearch)().Single()
            Try
                Assert.Equal({"2024-000101", "2024-000102"}, OptionsTests.Find(Of BrateNo.Controls.GridSearchControls.DocumentSearchControl)(search, "DocumentSearch1").Results.Select(Function(r) r.DocNumber))
            Finally
                search.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The conversion review lists the conversion log (its own connection use closing the shared
    ''' one, which the program opens again), and Counts shows the record balancing entries.
    ''' </summary>
    <Fact>
    Public Sub ConversionReviewListsTheLogAndShowsTheCounts()
        ExportImportTests._RecordTwoDocuments(ExportImportTests._NewFolder())
        TestDatabase.Execute(
            "INSERT INTO ConversionLog (DocID, DocNumber, ConversionSection, Type, Comment, ActionTaken, OriginalValue, NewValue) VALUES (101, '2024-000101', 'Parties', 'Truncated', 'Name too long', 'New', 'SMITH JOHN ALLEN', 'SMITH JOHN')",
            "INSERT INTO ConversionLog (DocID, ConversionSection, Type, Comment, ActionTaken, OriginalValue, NewValue) VALUES (0, 'Documents', 'Record Balancing', 'Documents converted', 'No Action', '2', '2')")
        Using form As New BrateNo.frmLog
            form.Show()
            Assert.Equal(2, OptionsTests.Find(Of DataGridView)(form, "gridLog").Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            Dim counts = OptionsTests.Find(Of Button)(form, "btnOK")
            Assert.True(counts.Enabled)
            counts.PerformClick()
        End Using
        Dim report = Application.OpenForms.OfType(Of BrateNo.frmBalanceReport)().Single()
        Try
            Dim rows = OptionsTests.Find(Of DataGridView)(report, "gridCounts").Rows
            Assert.Equal(1, rows.Count)
            Assert.Equal("Documents converted", rows(0).Cells("Comment").Value)
        Finally
            report.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The marriage lookup editor: an empty value is refused with its warning, a race is kept in
    ''' MarriageRaces with its export value, and the window closes with OK.
    ''' </summary>
    <Fact>
    Public Sub MarriageLookupValueIsSavedAndAnEmptyOneRefused()
        ExportImportTests._RecordTwoDocuments(ExportImportTests._NewFolder())
        Dim warnings As New List(Of String)
        Dim closeWarnings As New Timer With {.Interval = 50}
        AddHandler closeWarnings.Tick, Sub()
                                           Dim list = Application.OpenForms.OfType(Of BrateNo.frmWarnList)().FirstOrDefault()
                                           If list Is Nothing OrElse Not list.Visible Then Return
                                           warnings.AddRange(OptionsTests.Find(Of ListView)(list, "lvWarnings").Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
                                           list.Close()
                                       End Sub
        closeWarnings.Start()
        Using form As New BrateNo.frmMarriageSingleLookup
            form.LoadValidation(0, MarriageLicenseModule.Domain.TypeDefinition.ValidationType.Race)
            form.Show()
            Dim ok = OptionsTests.Find(Of Button)(form, "btnOkay")
            ok.PerformClick()
            Assert.Equal({"Please enter a value."}, warnings)
            Assert.True(form.Visible)

            OptionsTests.Find(Of TextBox)(form, "ValueTextBox").Text = "Samoan"
            OptionsTests.Find(Of TextBox)(form, "ExportValueTextBox").Text = "7"
            ok.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
        closeWarnings.Stop()
        Assert.Equal("Samoan|7|1", TestDatabase.Scalar("SELECT Race || '|' || ExportValue || '|' || Active FROM MarriageRaces").ToString())
    End Sub

End Class
