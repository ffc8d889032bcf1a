Imports System.IO
Imports Atalasoft.Annotate
Imports Atalasoft.Annotate.UI
Imports Atalasoft.Imaging

Namespace BrateNo
''' <summary>
''' The batch scan's scanning and processing: pages come from the scanner (or a folder), each named
''' by its Code 39 barcode (department code, a dash, the document number) or, with no barcode, as
''' the next page of the document the scan continues; processing writes each found document's pages
''' as its images and logs them as scanned.
''' </summary>
Partial Public Class frmBatchScan

    Public ReadOnly Property BatchLables As List(Of BatchLabel)
        Get
            Return _batchLabels
        End Get
    End Property

    Private Sub frmBatchScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        sResourcePath = AppOptions.GetOption("resource_path")
        sTempPath = Path.Combine(Path.GetTempPath(), "BatchScan") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(sTempPath)
        tbtScanner.Text = twainBatch.Devices.Default.Identity.ProductName

        AddHandler thumbView.DoubleClick, AddressOf thumbView_DoubleClick
        AddHandler thumbView.KeyDown, AddressOf thumbView_KeyDown
        AddHandler thumbView.MouseUp, AddressOf thumbView_MouseUp
        AddHandler thumbView.SelectedIndexChanged, AddressOf thumbView_SelectedIndexChanged
        AddHandler tvwScans.AfterSelect, AddressOf tvwScans_AfterSelect
        AddHandler tvwScans.KeyDown, AddressOf tvwScans_KeyDown
        AddHandler lvwExceptions.Click, AddressOf lvwExceptions_Click
        AddHandler miDeskew.Click, AddressOf miDeskew_Click
        AddHandler miRotate180.Click, AddressOf miRotate180_Click
        AddHandler mIRotateLeft.Click, AddressOf mIRotateLeft_Click
        AddHandler miRotateRight.Click, AddressOf miRotateRight_Click
        AddHandler tbbSlideshow.Click, AddressOf tbbSlideshow_Click
        AddHandler tbbRemoveUnusable.Click, AddressOf tbbRemoveUnusable_Click
        AddHandler tbbProcessBatch.Click, AddressOf tbbProcessBatch_Click
        AddHandler tbbScan.Click, AddressOf tbbScan_Click
        AddHandler tbbPickScanner.Click, AddressOf tbbPickScanner_Click
        AddHandler tbbRotateRight.Click, AddressOf tbbRotateRight_Click
        AddHandler tbbRotateLeft.Click, AddressOf tbbRotateLeft_Click
        AddHandler tbbRotate180.Click, AddressOf tbbRotate180_Click
        AddHandler DeskewImageToolStripMenuItem.Click, AddressOf DeskewImageToolStripMenuItem_Click

        NewBatch()
    End Sub

    ''' <summary>Pages scanned and not yet processed are lost on closing, so the user is asked first.</summary>
    Private Sub frmBatchScan_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If _hasUnprocessed AndAlso colScannedDocs.Count > 0 Then
            If MessageBox.Show("The batch has scanned pages that have not been processed. Close and discard them?", "Batch Scan",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmBatchScan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        CleanupTempImages()
    End Sub

#Region "Scanning"
    ''' <summary>Scans from the scanner; each page acquired joins the batch.</summary>
    Public Sub DoBatchScan()
        twainBatch.Acquire()
    End Sub

    ''' <summary>
    ''' Takes the pages from the image files of a folder (the office's resource folder unless
    ''' another is picked) instead of the scanner, in name order.
    ''' </summary>
    Public Sub TestImageFeed()
        Using dialog As New FolderBrowserDialog With {.SelectedPath = sResourcePath}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            For Each sFile As String In Directory.GetFiles(dialog.SelectedPath).OrderBy(Function(f) f)
                Using bmp As New Bitmap(sFile)
                    AddScannedPage(bmp)
                End Using
            Next
        End Using
        ScanFinished()
    End Sub

    Private Sub twainBatch_ImageAcquired(sender As Object, e As Atalasoft.Twain.AcquireEventArgs) Handles twainBatch.ImageAcquired
        AddScannedPage(e.Image)
        e.Image.Dispose()
    End Sub

    Private Sub twainBatch_AcquireFinished(sender As Object, e As EventArgs) Handles twainBatch.AcquireFinished
        ScanFinished()
    End Sub

    Private Sub ScanFinished()
        ShowExceptions()
        ShowThumbs()
    End Sub

    ''' <summary>
    ''' Writes the page to the temp folder and names it: by its barcode, else as a page of the
    ''' document the scan continues (_lastPages), each the page after that document's last page
    ''' (stored or in the batch); else as a page whose barcode was not found.
    ''' </summary>
    Private Sub AddScannedPage(ByVal page As Bitmap)
        Dim scan As New ScanData
        scan.TempFilename = scan.GUID & ".tif"
        ' Through the TIFF encoder the program's temp pages take, which keeps the page's resolution (Mono's framework encoder writes none).
        AtalaImage.FromBitmap(page).Save(sTempPath & scan.TempFilename, New Atalasoft.Imaging.Codec.TiffEncoder(), Nothing)

        Dim sBarcode As String = ReadBarcode(page)
        If sBarcode <> "" AndAlso sBarcode.Contains("-") Then
            scan.DeptCode = sBarcode.Substring(0, sBarcode.IndexOf("-"))
            scan.DocNumber = sBarcode.Substring(sBarcode.IndexOf("-") + 1)
            _GetDocInfo(scan, scan.DocNumber, scan.DeptCode)
            scan.Page = LastPageOf(scan) + 1
        ElseIf _lastPages.Count > 0 Then
            Dim lpinfo As LastPageInfo = _lastPages(0)
            scan.DocNumber = lpinfo.DocNumber
            scan.DeptCode = lpinfo.DeptCode
            _GetDocInfo(scan, scan.DocNumber, scan.DeptCode)
            scan.Page = Math.Max(lpinfo.Page, LastPageOf(scan)) + 1
            lpinfo.Page = scan.Page
            _lastPages(0) = lpinfo
        Else
            scan.Page = colScannedDocs.Cast(Of ScanData).Where(Function(s) s.DocNumber = "").Count + 1
            scan.Exceptions.Add(New ScanException(ScanException.ExceptionType.BarcodeNotFound))
        End If
        If scan.DocPages > 0 AndAlso scan.Page > scan.DocPages Then
            scan.Exceptions.Add(New ScanException(ScanException.ExceptionType.PageExceedsTotal))
        End If

        colScannedDocs.Add(scan)
        AddPageNode(scan)
    End Sub

    ''' <summary>The document's last page: its last stored page (a document found in the database) or its last page in the batch.</summary>
    Private Function LastPageOf(ByVal scan As ScanData) As Integer
        Dim lastPage As Integer = 0
        If scan.DocID > 0 Then
            Using db As New ServerDataDC(SqlConnectionString)
                lastPage = If(db.Images.Where(Function(i) i.DocID = scan.DocID).Max(Function(i) i.PageNumber), 0)
            End Using
        End If
        For Each s As ScanData In colScannedDocs
            If s.DocNumber = scan.DocNumber AndAlso s.DeptCode = scan.DeptCode Then lastPage = Math.Max(lastPage, s.Page)
        Next
        Return lastPage
    End Function

    Private Function ReadBarcode(ByVal page As Bitmap) As String
        Dim reader As New Atalasoft.Barcoding.BarReader(AtalaImage.FromBitmap(page))
        Dim bars As Atalasoft.Barcoding.Barcode() = reader.ReadBars(New Atalasoft.Barcoding.ReadOpts With {
            .Symbology = Atalasoft.Barcoding.Symbologies.Code39, .Direction = Atalasoft.Barcoding.Directions.East})
        If bars Is Nothing OrElse bars.Length = 0 Then Return ""
        Return bars(0).DataString
    End Function

    ''' <summary>The page's node under its document's node ("Page N"; a warning when it has exceptions), replacing a placeholder of that page.</summary>
    Private Sub AddPageNode(ByVal scan As ScanData)
        Dim tnBatch As TreeNode = tvwScans.Nodes("Batch")
        Dim tnDoc As TreeNode = Nothing
        For Each n As TreeNode In tnBatch.Nodes
            If n.Text = scan.DocNumber Then tnDoc = n
        Next
        If tnDoc Is Nothing Then
            tnDoc = tnBatch.Nodes.Add(scan.DocNumber, scan.DocNumber, "document", "document")
        End If
        Dim sKey As String = If(scan.Exceptions.Count > 0, "warning", "page")
        Dim tnPage As New TreeNode("Page " & scan.Page) With {.Name = scan.GUID, .Tag = scan.GUID, .ImageKey = sKey, .SelectedImageKey = sKey}
        If scan.Page - 1 < tnDoc.Nodes.Count AndAlso tnDoc.Nodes(scan.Page - 1).ImageKey = "stop" Then
            tnDoc.Nodes.RemoveAt(scan.Page - 1)
        End If
        tnDoc.Nodes.Insert(Math.Min(scan.Page - 1, tnDoc.Nodes.Count), tnPage)
        tnBatch.Expand()
        tnDoc.Expand()
    End Sub

    Function GetNodeByGUID(ByVal GUID As String) As TreeNode
        Dim found As TreeNode() = tvwScans.Nodes.Find(GUID, True)
        If found.Length = 0 Then Return Nothing
        Return found(0)
    End Function

    Function GetPageNode(ByVal scan As ScanData) As TreeNode
        Return GetNodeByGUID(scan.GUID)
    End Function

    Function GetCaption(ByVal scan As ScanData) As String
        Return scan.DocNumber & " Page " & scan.Page
    End Function

    Sub AddExceptionToList(ByVal scanEx As ScanException)
        Dim item As New ListViewItem(ExceptionMessage(scanEx.Type))
        item.SubItems.Add(scanEx.DocNumber)
        item.SubItems.Add(scanEx.Page.ToString)
        item.SubItems.Add(scanEx.Action.ToString)
        item.Tag = scanEx
        If scanEx.Critical Then item.ForeColor = Color.Red
        lvwExceptions.Items.Add(item)
    End Sub

    Private Function ExceptionMessage(ByVal type As ScanException.ExceptionType) As String
        Select Case type
            Case ScanException.ExceptionType.BarcodeNotFound : Return "Barcode not found."
            Case ScanException.ExceptionType.DocumentNotFound : Return "Document not found."
            Case ScanException.ExceptionType.UnexpectedLetter : Return "Unexpected document letter."
            Case ScanException.ExceptionType.UnexpectedPage : Return "Unexpected page."
            Case ScanException.ExceptionType.DuplicatePage : Return "Page already scanned."
            Case ScanException.ExceptionType.DuplicateDocument : Return "Document already scanned."
            Case ScanException.ExceptionType.PageExceedsTotal : Return "Page exceeds the document's total pages."
            Case Else : Return "Page missing."
        End Select
    End Function

    ''' <summary>The users a batch can be processed under, for workstations that require a login to process.</summary>
    Sub LoadUsers()
        tscUsers.Items.Clear()
        Using dbConnection As New OleDb.OleDbConnection(DBConStr)
            dbConnection.Open()
            Using dbCommand As New OleDb.OleDbCommand("SELECT UserName FROM Users WHERE Active = " & SQL_TRUE & " ORDER BY UserName", dbConnection)
                Using dbReader As OleDb.OleDbDataReader = dbCommand.ExecuteReader()
                    While dbReader.Read
                        tscUsers.Items.Add(dbReader("UserName") & "")
                    End While
                End Using
            End Using
        End Using
    End Sub
#End Region

#Region "Viewing"
    ''' <summary>The page the page view shows.</summary>
    Private _shownPage As ScanData

    ''' <summary>
    ''' The page view's keys, as the program's other page viewers take them: Page Down and Page Up show
    ''' the next and previous of the pages the thumbnails list; Escape goes back to the thumbnails.
    ''' </summary>
    Private Sub frmBatchScan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Not headPage.Visible Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Escape
                headThumbs.Visible = True
                headPage.Visible = False
                e.Handled = True
            Case Keys.PageDown, Keys.PageUp
                ' A page shown from the exception list may not be among the thumbnails listed.
                Dim shown = GetThumbnailByGUID(_shownPage.GUID)
                If shown Is Nothing Then Exit Sub
                Dim index As Integer = shown.Index + If(e.KeyCode = Keys.PageDown, 1, -1)
                If index >= 0 AndAlso index < thumbView.Items.Count Then
                    ShowPage(colScannedDocs.Cast(Of ScanData).First(Function(s) s.GUID = thumbView.Items(index).Tag))
                End If
                e.Handled = True
        End Select
    End Sub

    Private Sub SetRedactionViewMode(ByVal show As Boolean, ByVal viewer As AnnotateViewer)
        If viewer.Annotations.CurrentLayer Is Nothing Then Exit Sub
        For Each ann As AnnotationUI In viewer.Annotations.CurrentLayer.Items
            If TypeOf ann Is RectangleAnnotation Then
                DirectCast(ann, RectangleAnnotation).Fill = If(show, _transparentRedactionBrush, _solidRedactionBrush)
            End If
        Next
    End Sub

    ''' <summary>Shows again the pages whose temp files were rewritten (rotated, deskewed, annotated in the slideshow).</summary>
    Sub UpdateImages(ByVal TempImages As Collection)
        Dim shown As ScanData = Nothing
        For Each sFile As String In TempImages
            For Each scan As ScanData In colScannedDocs
                If sTempPath & scan.TempFilename = sFile Then shown = scan
            Next
        Next
        If headPage.Visible AndAlso shown IsNot Nothing Then
            ShowPage(shown)
        ElseIf tvwScans.SelectedNode IsNot Nothing AndAlso tvwScans.SelectedNode.ImageKey = "document" Then
            ShowThumbs(tvwScans.SelectedNode.Text)
        Else
            ShowThumbs()
        End If
    End Sub

    Private Sub SlideShowClosing(sender As Object, e As FormClosingEventArgs)
        RemoveHandler DirectCast(sender, frmSlideshow).AnnotationAdded, AddressOf MarkAnnotationAdded
        _slideshowForm = Nothing
    End Sub
#End Region

#Region "Processing"
    ''' <summary>
    ''' Writes the pages of each document found in the database as its images, after those stored
    ''' (a page annotated in the slideshow with its annotations burnt in), raises its page count to
    ''' the pages stored and logs it as scanned; then the temp files go.
    ''' </summary>
    Sub ProcessBatch()
        Dim docs = colScannedDocs.Cast(Of ScanData).Where(Function(s) s.DocID > 0).GroupBy(Function(s) s.DocID).ToList()
        pnlStatus.Visible = True
        ProcessProgress.Maximum = Math.Max(docs.Count, 1)
        ProcessProgress.Value = 0
        For Each doc In docs
            lblProgress.Text = "Processing document " & doc.First.DocNumber
            Application.DoEvents()
            Using db As New ServerDataDC(SqlConnectionString)
                Dim row As Document = db.Documents.First(Function(d) d.DocID = doc.Key)
                Dim autoDoc As New Automation.Documents.Document With {.DocID = row.DocID, .DocNumber = row.DocNumber,
                    .DepartmentID = If(row.DepartmentID, 0), .RecordDateTime = row.RecordDateTime}
                For Each scan As ScanData In doc.OrderBy(Function(s) s.Page)
                    Dim docImage As New Automation.Documents.DocumentImage With {.DocumentId = row.DocID, .PageNumber = scan.Page}
                    If DocsWithAnnotations.Any(Function(a) a.DocId = scan.DocID AndAlso a.PageNumber = scan.Page) Then
                        docImage.Image = BurnAnnotations(scan)
                    Else
                        docImage.Image = New AtalaImage(sTempPath & scan.TempFilename).ToBitmap()
                    End If
                    docImage.Save(autoDoc, db)
                Next
                db.SubmitChanges()
                Using dbConnection As New OleDb.OleDbConnection(DBConStr)
                    dbConnection.Open()
                    Using dbCommand As New OleDb.OleDbCommand("UPDATE Documents SET Pages = ?, LastModDateTime = ?, LastModID = ? WHERE DocID = ?", dbConnection)
                        dbCommand.Parameters.AddWithValue("Pages", Math.Max(If(row.Pages, 0), doc.Max(Function(s) s.Page)))
                        dbCommand.Parameters.AddWithValue("LastModDateTime", Now)
                        dbCommand.Parameters.AddWithValue("LastModID", CurrentUser.UserID)
                        dbCommand.Parameters.AddWithValue("DocID", row.DocID)
                        dbCommand.ExecuteNonQuery()
                    End Using
                End Using
                WorkflowTaskComplete(row.DocID, WorkflowTaskKeys.Scanned, dataContext:=db)
            End Using
            ProcessProgress.Value += 1
        Next
        CleanupTempImages()
        pnlStatus.Visible = False
    End Sub

    ''' <summary>The page with the annotations made in the slideshow (redactions in solid black) drawn into it.</summary>
    Private Function BurnAnnotations(ByVal scan As ScanData) As Bitmap
        Dim sFile As String = sTempPath & scan.TempFilename
        LoadImageWithAnnotations(sFile, imgMain)
        LoadImageForBurn(sFile, imgMain, scan)
        SetRedactionViewMode(False, imgMain)
        imgMain.Burn()
        Dim burnt As Bitmap = imgMain.Image.ToBitmap()
        imgMain.Image = Nothing
        imgMain.Annotations.Layers.Clear()
        Return burnt
    End Function
#End Region

End Class
End Namespace
