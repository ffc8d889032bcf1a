Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Batch scanning (frmBatchScan, opened from the main window's File menu): pages named by their
''' barcode or scanned to continue a document, processed into the document's images; the scanned
''' pages viewed in the slideshow (frmSlideshow). Needs a display (xvfb).
''' </summary>
<Collection("modMain")>
Public Class BatchScanTests

    ''' <summary>
    ''' Each test gets its own folder under the system temp path because xUnit builds a new class
    ''' instance per test, so page files and stored images from one test never reach another.
    ''' SelectFreshDatabase makes it the program's resource path.
    ''' </summary>
    Private ReadOnly _resourceFolder As String = Path.Combine(Path.GetTempPath(), "BrateNoTests", Guid.NewGuid().ToString("N"))

    ''' <summary>Document 2026-000040 (a warranty deed) of the Recording department (code REC), indexed with one page.</summary>
    Private Sub SelectFreshDatabase()
        ' The fresh database has to come first, so that the inserts below land in empty tables and
        ' their fixed IDs don't collide.
        TestDatabase.SelectFreshDatabase()
        modMain.CurrentUser = BrateNo.CurrentUserInfo.Login("admin", "admin")
        modMain.CurrentConnectionInfo = New BrateNo.Common.Core.DatabaseConnectionInfo With {.Name = "BrateNo", .Server = "(local)", .Database = "BrateNo"}
        ' The folder must exist before WriteBarcodePage saves into it and before processing writes
        ' the Images tree beneath it.
        Directory.CreateDirectory(_resourceFolder)
        ' Stored images are written under this path, which is why the assertions look for them
        ' below _resourceFolder\Images.
        modMain.AppOptions.SetOption("resource_path", _resourceFolder)
        ' The department code REC matches the "REC-" prefix of the default barcode. Pages = 1 is
        ' what makes a second scanned page raise the "exceeds the document's total pages"
        ' exception.
        TestDatabase.Execute("UPDATE Departments SET DeptCode = 'REC' WHERE DeptID = 1",
                             "INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, Pages) VALUES (40, '2026-000040', 1, '2026-03-02', 1)",
                             "INSERT INTO Instruments (InstrumentID, Name) VALUES (5, 'Warranty Deed')",
                             "INSERT INTO DocInstruments (DocID, InstrumentID, IsPrimary) VALUES (40, 5, 1)")
    End Sub

    ''' <summary>
    ''' It is Shared and Friend so other test classes can reach form members the same way; the
    ''' lookup itself is done by DocumentFormTests.Field.
    ''' </summary>
    Friend Shared Function Member(Of T)(owner As Object, name As String) As T
        Return DocumentFormTests.Field(Of T)(owner, name)
    End Function

    ''' <summary>A page whose Code 39 barcode reads <paramref name="barcode"/> (narrow bars 2 pixels, wide 6); none when empty; a TIFF when the name ends so.</summary>
    Private Sub WriteBarcodePage(Optional barcode As String = "REC-2026-000040", Optional file As String = "page1.png")
        ' Each character maps to nine digits that alternate bar and space, starting with a bar; a
        ' "1" is drawn wide. Only the characters of the barcodes used here are present, so any
        ' other character throws KeyNotFoundException at patterns(c).
        Dim patterns As New Dictionary(Of Char, String) From {
            {"*"c, "010010100"}, {"R"c, "100000110"}, {"E"c, "100011000"}, {"C"c, "101001000"}, {"-"c, "010000101"},
            {"0"c, "000110100"}, {"1"c, "100100001"}, {"2"c, "001100001"}, {"4"c, "000110001"}, {"6"c, "001110000"}}
        ' The 850-pixel width is relied on later: the page view expects an 850-wide image, and the
        ' darken test scales page pixels by viewer width / 850.
        Using page As New Bitmap(850, 1100)
            Using g = Graphics.FromImage(page)
                g.Clear(Color.White)
                Dim x As Integer = 100
                ' An empty barcode gives an empty string, so nothing is drawn and the page stays
                ' blank. Otherwise "*" is added at both ends, so the default 15-character barcode
                ' draws 17 characters.
                For Each c As Char In If(barcode = "", "", "*" & barcode & "*")
                    For i As Integer = 0 To 8
                        Dim width As Integer = If(patterns(c)(i) = "1"c, 6, 2)
                        ' Only even indices are bars, filled from y 100 to 160. Index 0 of the
                        ' first character is always a bar starting at x 100, which is the edge the
                        ' darken test probes.
                        If i Mod 2 = 0 Then g.FillRectangle(Brushes.Black, x, 100, width, 60)
                        ' x advances for spaces as well as bars, so the gaps get their narrow or
                        ' wide width too.
                        x += width
                    Next
                    ' Adds a 2-pixel gap between characters, on top of each character's own nine
                    ' elements.
                    x += 2
                Next
            End Using
            ' The format follows the file name: a name ending ".tif" is saved as TIFF, and every
            ' other name as PNG.
            page.Save(Path.Combine(_resourceFolder, file), If(file.EndsWith(".tif"), Imaging.ImageFormat.Tiff, Imaging.ImageFormat.Png))
        End Using
    End Sub

    ''' <summary>Answers the next dialog titled so with its OK button, as the user would.</summary>
    Private Shared Sub AnswerOK(title As String)
        ' A WinForms timer ticks on the UI thread and keeps ticking inside a modal dialog's
        ' message loop. That is how it can click a dialog that the caller's PerformClick is still
        ' blocked on. It therefore has to be armed before the click that opens the dialog.
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        ' Forms are matched on their exact caption; a form with
                                        ' the right caption but no OK button is passed over, and
                                        ' the timer keeps polling every 50 ms.
                                        If open.Text <> title Then Continue For
                                        ' The ampersand is removed so that a button captioned
                                        ' "&OK" (with a mnemonic) still matches.
                                        Dim ok = open.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK")
                                        If ok Is Nothing Then Continue For
                                        ' The timer stops before the click, so each AnswerOK
                                        ' answers exactly one dialog. A later dialog needs a new
                                        ' call.
                                        answer.Stop()
                                        ok.PerformClick()
                                        ' Returning right away avoids going on through
                                        ' Application.OpenForms after the click may have closed
                                        ' the dialog and changed the collection.
                                        Return
                                    Next
                                End Sub
        answer.Start()
    End Sub

    ''' <summary>
    ''' The batch window from the File menu: page 1 from the folder (named by its barcode), page 2 from
    ''' the scanner (a blank page) continuing the document selected.
    ''' </summary>
    Private Function ScanTwoPages(main As BrateNo.frmMain) As BrateNo.frmBatchScan
        WriteBarcodePage()
        ' The menu opens the batch window as an MDI child of main, and Single asserts that exactly
        ' one was opened.
        Member(Of ToolStripMenuItem)(main, "BatchScanMenuItem").PerformClick()
        Dim form = main.MdiChildren.OfType(Of BrateNo.frmBatchScan)().Single()
        ' Folder mode makes tbbScan take its pages from a folder picked in the "Browse For Folder"
        ' dialog, which AnswerOK accepts as it is offered.
        Member(Of ToolStripButton)(form, "tbbScanFromFolder").Checked = True
        AnswerOK("Browse For Folder")
        Member(Of ToolStripButton)(form, "tbbScan").PerformClick()

        ' Folder mode is switched off so that the second scan comes from the scanner instead.
        Member(Of ToolStripButton)(form, "tbbScanFromFolder").Checked = False
        Dim tree = Member(Of TreeView)(form, "tvwScans")
        ' The document node must be selected before scanning, so that the unbarcoded scanner page
        ' is added to that document as its next page.
        tree.SelectedNode = tree.Nodes("Batch").Nodes("2026-000040")
        Member(Of ToolStripButton)(form, "tbbScan").PerformClick()
        Return form
    End Function

    ''' <summary>
    ''' Process Batch turns the two scanned pages into the document's images: files on disk, rows in
    ''' Images, the page count raised and one event-log entry.
    ''' </summary>
    <Fact>
    Public Sub ScannedBatchIsSavedAsTheDocumentsImages()
        SelectFreshDatabase()
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            Dim form = ScanTwoPages(main)
            Dim tree = Member(Of TreeView)(form, "tvwScans")
            Assert.Equal({"Page 1", "Page 2"}, tree.Nodes("Batch").Nodes("2026-000040").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
            ' Page 2 is past the pages indexed: told, but processed.
            Assert.Equal({"Page exceeds the document's total pages."}, Member(Of ListView)(form, "lvwExceptions").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

            ' Armed before the click, because processing shows a "Batch Scanning" message that
            ' blocks until OK is pressed.
            AnswerOK("Batch Scanning")
            Member(Of ToolStripButton)(form, "tbbProcessBatch").PerformClick()
            ' The button's caption changing to "New Batch" is the sign that processing ran to the
            ' end.
            Assert.Equal("New Batch", Member(Of ToolStripButton)(form, "tbbProcessBatch").Text)
            ' MainForm is cleared while main is still alive, so that later tests in the collection
            ' don't see a disposed window.
            modMain.MainForm = Nothing
        End Using

        ' The target folder is built from the department's name and the year, abbreviated month
        ' and day of the document's record date.
        Dim folder = Path.Combine(_resourceFolder, "Images", "Recording", "2026", "Mar", "02")
        For Each page In {1, 2}
            ' Files are named as the document number plus a four-digit page number; "000" & page
            ' gives four digits only for pages 1 to 9.
            Dim fileName = "2026-000040-000" & page & ".tif"
            ' RelativePath is stored relative to the Images folder with backslashes. The filename
            ' in the WHERE clause ties each row to its file on disk.
            Assert.Equal("Recording\2026\Mar\02", TestDatabase.Scalar("SELECT RelativePath FROM Images WHERE DocID = 40 AND PageNumber = " & page & " AND Filename = '" & fileName & "'"))
            Assert.True(File.Exists(Path.Combine(folder, fileName)))
        Next
        ' Pages rises from the indexed 1 to the 2 pages actually stored.
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT Pages FROM Documents WHERE DocID = 40")))
        ' One event-log entry is written for the whole batch, not one per page.
        Assert.Equal(1L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM EventLog WHERE ItemID = 40 AND Details = 'Images processed through batch scanning.'")))
    End Sub

    ''' <summary>
    ''' The scanner (its stand-in fed from a folder) gives a page for 2026-000040, which has a stored
    ''' page 1, one for 2026-000041, and one without a barcode, with the batch selected.
    ''' </summary>
    <Fact>
    Public Sub ScannedPagesFollowTheStoredPagesAndAPageWithoutBarcodeStaysListed()
        SelectFreshDatabase()
        ' Document 40 already has a stored page 1 (image 7); document 41 has none.
        TestDatabase.Execute("INSERT INTO Documents (DocID, DocNumber, DepartmentID, RecordDateTime, Pages) VALUES (41, '2026-000041', 1, '2026-03-02', 1)",
                             "INSERT INTO Images (ImageID, DocID, RelativePath, Filename, PageNumber) VALUES (7, 40, 'Recording\2026\Mar\02', '2026-000040-0001.tif', 1)")
        ' Three pages are placed in the folder: one for each document and one with no barcode.
        WriteBarcodePage("REC-2026-000040", "a.png")
        WriteBarcodePage("REC-2026-000041", "b.png")
        WriteBarcodePage("", "c.png")
        ' The variable names the folder the scanner reads its pages from. It is cleared in Finally
        ' so that later tests get the scanner's usual pages.
        Environment.SetEnvironmentVariable("BRATENO_SCANNER_FOLDER", _resourceFolder)
        Try
            Using main As New BrateNo.frmMain
                modMain.MainForm = main
                main.Show()
                Member(Of ToolStripMenuItem)(main, "BatchScanMenuItem").PerformClick()
                Dim form = main.MdiChildren.OfType(Of BrateNo.frmBatchScan)().Single()
                ' Neither folder mode nor a selected document is set, so each page is placed by
                ' its barcode alone.
                Member(Of ToolStripButton)(form, "tbbScan").PerformClick()
                Dim tree = Member(Of TreeView)(form, "tvwScans").Nodes("Batch")
                ' Numbering continues after the stored pages: document 40's new page becomes Page
                ' 2, while document 41 starts at Page 1.
                Assert.Equal({"Page 2"}, tree.Nodes("2026-000040").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                Assert.Equal({"Page 1"}, tree.Nodes("2026-000041").Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))

                AnswerOK("Batch Scanning")
                Member(Of ToolStripButton)(form, "tbbProcessBatch").PerformClick()
                ' Processing leaves two exceptions: document 40's new page 2 is beyond its Pages
                ' of 1, and the unbarcoded page has no document.
                Assert.Equal({"Page exceeds the document's total pages.", "Barcode not found."}, Member(Of ListView)(form, "lvwExceptions").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                modMain.MainForm = Nothing
            End Using
        Finally
            Environment.SetEnvironmentVariable("BRATENO_SCANNER_FOLDER", Nothing)
        End Try

        ' The existing row 7 keeps its filename and page, so processing added pages without
        ' renumbering the stored one.
        Assert.Equal("2026-000040-0001.tif", TestDatabase.Scalar("SELECT Filename FROM Images WHERE ImageID = 7 AND PageNumber = 1"))
        Assert.Equal("2026-000040-0002.tif", TestDatabase.Scalar("SELECT Filename FROM Images WHERE DocID = 40 AND PageNumber = 2"))
        ' Exactly two rows means the stored page 1 was not written a second time.
        Assert.Equal(2L, CLng(TestDatabase.Scalar("SELECT COUNT(*) FROM Images WHERE DocID = 40")))
        Assert.Equal("2026-000041-0001.tif", TestDatabase.Scalar("SELECT Filename FROM Images WHERE DocID = 41 AND PageNumber = 1"))
    End Sub

    ''' <summary>
    ''' The scanner (its stand-in fed from a folder) gives a page whose file carries no resolution (a
    ''' TIFF as Mono writes it): it comes at the scanner's 200 dpi and is stored at 200 dpi.
    ''' </summary>
    <Fact>
    Public Sub PageWithoutResolutionIsScannedAndStoredAtTheScannersResolution()
        SelectFreshDatabase()
        ' The page is saved as TIFF, which is the case the method's summary describes.
        WriteBarcodePage(file:="page1.tif")
        Environment.SetEnvironmentVariable("BRATENO_SCANNER_FOLDER", _resourceFolder)
        Try
            Using main As New BrateNo.frmMain
                modMain.MainForm = main
                main.Show()
                Member(Of ToolStripMenuItem)(main, "BatchScanMenuItem").PerformClick()
                Dim form = main.MdiChildren.OfType(Of BrateNo.frmBatchScan)().Single()
                Member(Of ToolStripButton)(form, "tbbScan").PerformClick()
                AnswerOK("Batch Scanning")
                Member(Of ToolStripButton)(form, "tbbProcessBatch").PerformClick()
                modMain.MainForm = Nothing
            End Using
        Finally
            Environment.SetEnvironmentVariable("BRATENO_SCANNER_FOLDER", Nothing)
        End Try

        ' Reopening the stored TIFF reads the resolution that processing wrote into the file.
        Using stored As New Bitmap(Path.Combine(_resourceFolder, "Images", "Recording", "2026", "Mar", "02", "2026-000040-0001.tif"))
            Assert.Equal({200.0F, 200.0F}, {stored.HorizontalResolution, stored.VerticalResolution})
        End Using
    End Sub

    ''' <summary>In the page view (a thumbnail double-clicked), Page Down shows the next page, Escape the thumbnails again.</summary>
    <Fact>
    Public Sub PageViewKeysTurnThePagesAndGoBackToTheThumbnails()
        SelectFreshDatabase()
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            Dim form = ScanTwoPages(main)
            Dim thumbs = Member(Of ListView)(form, "thumbView")
            ' Control's protected On* methods are called through reflection, which raises the
            ' events as real input would, without needing focus.
            Dim raise = Sub(target As Control, name As String, args As EventArgs) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {args})
            thumbs.Items(0).Selected = True
            ' Double-clicking the selected first thumbnail opens the page view on that page.
            raise(thumbs, "OnDoubleClick", EventArgs.Empty)
            ' The folder's barcoded page is 850 pixels wide, the scanner's blank page 1700.
            Assert.Equal(850, Member(Of Object)(form, "imgMain").Image.Width)
            ' The key is sent to the batch window itself, not to the viewer, so the form is the
            ' one that must handle paging.
            raise(form, "OnKeyDown", New KeyEventArgs(Keys.PageDown))
            Assert.Equal(1700, Member(Of Object)(form, "imgMain").Image.Width)
            raise(form, "OnKeyDown", New KeyEventArgs(Keys.Escape))
            ' The thumbnail header being visible again shows that Escape left the page view.
            Assert.True(Member(Of Control)(form, "headThumbs").Visible)
            modMain.MainForm = Nothing
        End Using
    End Sub

    <Fact>
    Public Sub PagesViewedInTheSlideshowKeepTheirRotationAndRedaction()
        SelectFreshDatabase()
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            Dim form = ScanTwoPages(main)
            ' The slideshow opens as a top-level form, not an MDI child, so it is looked up in
            ' Application.OpenForms.
            Member(Of ToolStripButton)(form, "tbbSlideshow").PerformClick()
            Dim show = Application.OpenForms.OfType(Of BrateNo.frmSlideshow)().Single()
            ' Lets pending messages run so the slideshow shows its first page before txtPage is
            ' read.
            Application.DoEvents()
            ' The caption reads "document number Page n (position/total)" across the batch's
            ' pages.
            Assert.Equal("2026-000040 Page 1 (1/2)", Member(Of Control)(show, "txtPage").Text)
            ' A redaction drawn on the page (the Redact tool, then a drag on the image); on page 1 deleted again.
            Dim viewer = Member(Of Control)(show, "imgMain")
            ' Presses 20 client pixels above-left of the viewer's center and releases 20 pixels
            ' below-right, so the redaction covers the center pixel that the assertions read
            ' afterwards.
            Dim redact = Sub()
                             show.SetImageMode(BrateNo.ImageMode.AnnRedact)
                             For Each mouse In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
                                 Dim offset = If(mouse = "OnMouseDown", -20, 20)
                                 DocumentIndexTests.Raise(viewer, mouse, New MouseEventArgs(MouseButtons.Left, 1, viewer.ClientSize.Width \ 2 + offset, viewer.ClientSize.Height \ 2 + offset, 0))
                             Next
                         End Sub
            redact()
            ' Delete removes the redaction just drawn on page 1, which is why page 1's center must
            ' stay white.
            DocumentIndexTests.Raise(viewer, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            show.LoadNextPage()
            Assert.Equal("2026-000040 Page 2 (2/2)", Member(Of Control)(show, "txtPage").Text)
            ' The page is rotated before redacting, so the redaction is drawn in the rotated view
            ' and must survive being saved with the rotation.
            show.Rotate(90)
            redact()
            ' The slideshow is closed before processing, so its rotation and redaction are the
            ' state that processing writes.
            show.Close()

            AnswerOK("Batch Scanning")
            Member(Of ToolStripButton)(form, "tbbProcessBatch").PerformClick()
            modMain.MainForm = Nothing
        End Using

        ' The scanner's blank letter page, turned right, is stored landscape with the redaction burnt in;
        ' page 1 without the one deleted.
        Dim stored = Path.Combine(_resourceFolder, "Images", "Recording", "2026", "Mar", "02", "2026-000040-000{0}.tif")
        Using page As New Bitmap(String.Format(stored, 2))
            ' The scanner page is portrait as scanned, so width greater than height proves the
            ' 90-degree turn was stored.
            Assert.True(page.Width > page.Height)
            Assert.Equal(Color.Black.ToArgb(), page.GetPixel(page.Width \ 2, page.Height \ 2).ToArgb())
        End Using
        Using page As New Bitmap(String.Format(stored, 1))
            ' Page 1's only black lies in the barcode band at y 100 to 160, so a white center
            ' shows the deleted redaction was not burnt in.
            Assert.Equal(Color.White.ToArgb(), page.GetPixel(page.Width \ 2, page.Height \ 2).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub RegionDarkenedInTheSlideshowIsSavedWithItsPage()
        SelectFreshDatabase()
        Dim file As String
        Using main As New BrateNo.frmMain
            modMain.MainForm = main
            main.Show()
            Dim form = ScanTwoPages(main)
            Member(Of ToolStripButton)(form, "tbbSlideshow").PerformClick()
            Dim show = Application.OpenForms.OfType(Of BrateNo.frmSlideshow)().Single()
            Application.DoEvents()
            ' Darken, then a drag over the start of page 1's barcode (its first bar at x 100, y 100 to 160).
            Member(Of Button)(show, "DarkenButton").PerformClick()
            Dim viewer = Member(Of Atalasoft.Annotate.UI.AnnotateViewer)(show, "imgMain")
            ' ImageRectangle is where the page sits in the viewer's client area. Its width divided
            ' by the page's 850 pixels maps page pixels to client pixels.
            Dim r = viewer.ImageRectangle, scale = r.Width / 850
            For Each mouse In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
                ' The drag runs from page pixel (80, 80) to (140, 140), covering the first bar's
                ' start at x 100 and the top of the band at y 100.
                Dim p = If(mouse = "OnMouseDown", 80, 140)
                DocumentIndexTests.Raise(viewer, mouse, New MouseEventArgs(MouseButtons.Left, 1, CInt(r.X + p * scale), CInt(r.Y + p * scale), 0))
            Next
            ' The filename is read before Close and checked without processing the batch, so the
            ' darkening must already be written into the page's own file.
            file = show.Images(0).ImageFilename
            show.Close()
            modMain.MainForm = Nothing
        End Using

        ' The bar grows by a pixel on each side.
        Using page As New Bitmap(file)
            ' In the drawn page, x 99 is white, just left of the first bar. At y 130, halfway down
            ' the bar, it is black only if the darkened bar was widened.
            Assert.Equal(Color.Black.ToArgb(), page.GetPixel(99, 130).ToArgb())
        End Using
    End Sub

End Class
