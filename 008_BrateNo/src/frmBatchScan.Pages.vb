' Page display and navigation for the batch scan form. The tree, the thumbnail view and the
' exceptions list all lead either to ShowThumbs, which fills the thumbnail grid from
' colScannedDocs and the temp folder, or to ShowPage, which loads one temp image into imgMain.
' ShowPage first disposes the label images of the page it replaces. It then restores annotation
' XML stored in the image's XMP data and fills its embedded image annotations from the matching
' entry in _batchLabels. The toolbar handlers pass rotation, deskew, processing and scanning to
' other methods. Before scanning, tbbScan_Click records in _lastPages where the selected document
' stopped.
#Region " Imports "
Imports BrateNo.CollectionExtensions
Imports Atalasoft.Imaging
Imports Atalasoft.Imaging.Metadata
Imports Atalasoft.Annotate.UI
Imports System.Xml
Imports System.Text
Imports BrateNo.Services.Logging
Imports System.Xml.Linq
Imports Atalasoft.Annotate
Imports Atalasoft.Imaging.ImageProcessing
Imports System.ComponentModel

#End Region

Namespace BrateNo
Partial Public Class frmBatchScan
    Inherits BratenoFormTemplate

#Region " Private Variables "

#End Region

#Region " Methods "


    ''' <summary>
    ''' Acts only when exactly one thumbnail is selected. Its Tag holds the scan GUID that
    ''' ShowThumbs stored, and that GUID is looked up as a tree node.
    ''' </summary>
    Private Sub thumbView_SelectedIndexChanged(sender As Object, e As EventArgs)
        If thumbView.SelectedItems.Count <> 1 Then Exit Sub

        Dim sGUID As String = thumbView.SelectedItems(0).Tag
        Dim tn As TreeNode = GetNodeByGUID(sGUID)
        If tn IsNot Nothing Then
        End If

    End Sub

    ''' <summary>
    ''' The previous page's label images are disposed before anything else. If the temp file is
    ''' missing, the method returns with _shownPage and the viewer unchanged.
    ''' </summary>
    Public Sub ShowPage(ByVal scan As ScanData)
        DestroyBatchLabelImages()

        ' Load in our image
        Dim sImage As String = sTempPath & scan.TempFilename
        If Not IO.File.Exists(sImage) Then Exit Sub
        _shownPage = scan

        ' Image.FromFile keeps the file open until the image is disposed. The bitmap is disposed
        ' as soon as it has been converted for the viewer.
        Dim bmp As System.Drawing.Image = System.Drawing.Image.FromFile(sImage)
        Dim atImage As AtalaImage = AtalaImage.FromBitmap(DirectCast(bmp, Bitmap))
        bmp.Dispose()
        imgMain.Image = atImage
        imgMain.AutoZoom = CType(3, Atalasoft.Imaging.WinControls.AutoZoomMode)
        imgMain.MouseTool = CType(2, Atalasoft.Imaging.WinControls.MouseToolType)
        ' The page header takes over the thumbnail header's position and size. ShowThumbs swaps
        ' their visibility back.
        headPage.Location = headThumbs.Location
        headPage.Size = headThumbs.Size
        headPage.Visible = True
        headThumbs.Visible = False

        ' A layer and a current layer are made to exist first. Then every layer is cleared, so
        ' annotations from the previous page don't remain. The loaded XML supplies the new layers.
        If imgMain.Annotations.Layers.Count = 0 Then
            imgMain.Annotations.Layers.Add(New LayerAnnotation())
        End If
        If imgMain.Annotations.CurrentLayer Is Nothing Then imgMain.Annotations.CurrentLayer = imgMain.Annotations.Layers(0)
        imgMain.Annotations.Layers.Clear()

        ' Annotations are restored only when the image carries XMP data. Interaction is then
        ' switched off, so they can be seen but not edited.
        Dim xmlBytes As Byte() = GetAnnotationData(sImage)
        If xmlBytes IsNot Nothing Then
            imgMain.Annotations.Load(xmlBytes, AnnotationDataFormat.Xml)
            imgMain.Annotations.InteractMode = AnnotateInteractMode.None
        End If

        ' This must run after the annotation load, because it fills the embedded image annotations
        ' that the XML has just created.
        SetRedactionViewMode(True, imgMain)
        LoadBatchLabelImages(scan, BatchLabel.ImageType.Main, imgMain)
    End Sub

    ''' <summary>
    ''' Shorthand overload that always targets imgMain.
    ''' </summary>
    Private Sub LoadBatchLabelImages(ByVal scan As ScanData, ByVal type As BatchLabel.ImageType)
        LoadBatchLabelImages(scan, type, imgMain)
    End Sub

    ''' <summary>
    ''' Fills embedded image annotations on the first layer, in item order. The n-th
    ''' EmbeddedImageAnnotation gets label.GetImage(type, n), and other annotation kinds don't
    ''' advance the counter. For example, items text, image, image receive indices 0 and 1. If no
    ''' label matches the scan's DocID and page, the annotations stay without images.
    ''' </summary>
    Private Sub LoadBatchLabelImages(ByVal scan As ScanData, ByVal type As BatchLabel.ImageType, ByRef viewer As AnnotateViewer)

        ' The label is matched on the page's document and page number.
        Dim label = _batchLabels.Where(Function(x) x.DocID = scan.DocID AndAlso x.PageNumber = scan.Page).FirstOrDefault
        If label Is Nothing Then Exit Sub

        If viewer.Annotations.Layers.Count = 0 Then
            viewer.Annotations.Layers.Add(New LayerAnnotation())
        End If
        Dim i As Integer = 0
        If viewer.Annotations.Layers.Count > 0 Then
            For Each ann In viewer.Annotations.Layers(0).Items
                If TypeOf (ann) Is EmbeddedImageAnnotation Then
                    Dim eIa As EmbeddedImageAnnotation = DirectCast(ann, EmbeddedImageAnnotation)

                    eIa.Image = label.GetImage(type, i)
                    i += 1
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Releases the images held by embedded image annotations on the first layer and clears the
    ''' references to them. This keeps repeated page switches from accumulating label images. The
    ''' method returns early when nothing is shown or there are no layers.
    ''' </summary>
    Private Sub DestroyBatchLabelImages()
        If imgMain.Image Is Nothing OrElse imgMain.Annotations.Layers.Count = 0 Then
            Exit Sub
        End If

        For Each ann In imgMain.Annotations.Layers(0).Items
            If TypeOf (ann) Is EmbeddedImageAnnotation Then
                Dim eIa As EmbeddedImageAnnotation = DirectCast(ann, EmbeddedImageAnnotation)
                Dim img As AnnotationImage = eIa.Image
                If img IsNot Nothing Then img.Dispose()
                eIa.Image = Nothing
            End If
        Next
        GC.Collect()

    End Sub
    ''' <summary>
    ''' Returns the annotation XML stored in the image's XMP data, or Nothing when the file is
    ''' missing, the read throws or there is no data. Read errors are swallowed, so such a page
    ''' simply shows no annotations.
    ''' </summary>
    Private Function GetAnnotationData(ByVal fileName As String) As Byte()
        Dim encoding As New UTF8Encoding()
        Dim parser As New XmpParser()
        Dim bytes As Byte() = Nothing
        If IO.File.Exists(fileName) Then
            Try
                bytes = parser.BytesFromImage(fileName)
            Catch ex As Exception
            End Try
        End If

        If bytes Is Nothing Then Return Nothing

        Dim fullString As String = encoding.GetString(bytes)
        ' The marker text is removed from the decoded string before it is re-encoded for the
        ' annotation loader.
        fullString = fullString.Replace("OTG_ANNOTATIONS_HEAD", "")

        bytes = encoding.GetBytes(fullString)
        ' Every zero byte is filtered out. For example, bytes 60, 0, 97 become 60, 97.
        Return bytes.Where(Function(Pos) Pos > 0).ToArray()
    End Function
    ''' <summary>
    ''' An empty DocNumber shows every scan. Any other value shows only the scans whose DocNumber
    ''' equals it. Layout is suspended while items are added and resumed once sorting is set.
    ''' </summary>
    Public Sub ShowThumbs(Optional ByVal DocNumber As String = "")
        thumbView.SuspendLayout()

        ' First empty out the thumbnailer
        thumbView.Items.Clear()
        For Each scan As ScanData In colScannedDocs
            If scan.DocNumber = DocNumber Or DocNumber = "" Then
                ' Add it into the view!
                If scan.DocNumber <> DocNumber And DocNumber <> "" Then
                    scan.DocNumber = DocNumber
                    MessageBox.Show("Set Doc #")
                End If
                Dim sCaption As String = GetCaption(scan)
                Dim thumb As Atalasoft.Imaging.WinControls.Thumbnail = thumbView.Items.Add(sTempPath & scan.TempFilename, 0, sCaption)
                ' The GUID stored in the Tag is what thumbView_SelectedIndexChanged uses to map a
                ' thumbnail back to its scan.
                thumb.Tag = scan.GUID
            End If
        Next
        thumbView.SortBy = CType(4, Atalasoft.Imaging.WinControls.ThumbViewAttribute)
        thumbView.ResumeLayout()
        headThumbs.Visible = True
        headPage.Visible = False

    End Sub

    ''' <summary>
    ''' Only keyboard or mouse selections open a page, so setting SelectedNode in code (as
    ''' _ExceptionSelection does) does not trigger this again. The identifier returned by
    ''' OpenPageByNode is matched against each exception. For a document node the match is on
    ''' DocNumber alone. For a page node it is "DocNumber - Page", for example "1234 - 2". The first
    ''' match is selected and scrolled into view.
    ''' </summary>
    Private Sub tvwScans_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs)
        If (e.Action = TreeViewAction.ByKeyboard) Or (e.Action = TreeViewAction.ByMouse) Then
            Dim identifier As String = OpenPageByNode(e.Node)
            If String.IsNullOrEmpty(identifier) = False Then
                For Each item As ListViewItem In lvwExceptions.Items
                    Dim s As ScanException = DirectCast(item.Tag, ScanException)
                    If identifier = s.DocNumber & (If(e.Node.ImageKey = "document", "", " - " & s.Page)) Then
                        lvwExceptions.SelectedItems.Clear()
                        item.Selected = True
                        item.EnsureVisible()
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes, through DeleteScan, every scan flagged with BarcodeNotFound, DocumentNotFound or
    ''' UnexpectedPage.
    ''' </summary>
    Public Sub RemoveUnusable()
        For Each scan As ScanData In colScannedDocs
            If scan.ContainsException(ScanException.ExceptionType.BarcodeNotFound) Or _
                scan.ContainsException(ScanException.ExceptionType.DocumentNotFound) Or _
                scan.ContainsException((ScanException.ExceptionType.UnexpectedPage)) Then
                DeleteScan(scan.GUID)
            End If
        Next scan
    End Sub
    ''' <summary>
    ''' The node kind comes from its text "Batch" or its ImageKey. The root shows all thumbnails and
    ''' returns "". A document node shows its own thumbnails and returns its number. For a page or
    ''' warning node, "Page 3" is parsed by Val to 3 and the parent's text supplies the document
    ''' number. The first matching scan is shown, and "1234 - 3" is returned. Any other key returns
    ''' "".
    ''' </summary>
    Private Function OpenPageByNode(ByVal n As TreeNode) As String

        Dim nodeText As String = n.Text

        If nodeText = "Batch" Then

            ShowThumbs()

        ElseIf n.ImageKey = "document" Then

            Dim docNumber As String = nodeText
            ShowThumbs(docNumber)
            Return docNumber

        ElseIf n.ImageKey = "page" Or n.ImageKey = "warning" Then

            Dim docNumber As String = n.Parent.Text
            Dim page As Integer = Val(nodeText.Replace("Page ", ""))

            For Each scan As ScanData In colScannedDocs
                ' Load the doc
                If scan.DocNumber = docNumber And scan.Page = page Then
                    ShowPage(scan)
                    Exit For
                End If
            Next
            Return docNumber & " - " & page
        End If

        Return ""

    End Function
    ''' <summary>
    ''' Enables or disables every interactive control together. DoEvents lets the form repaint right
    ''' away, before the caller's work continues.
    ''' </summary>
    Public Sub SetFormState(ByVal Enabled As Boolean)
        tvwScans.Enabled = Enabled
        thumbView.Enabled = Enabled
        imgMain.Enabled = Enabled
        lvwExceptions.Enabled = Enabled
        tbbScan.Enabled = Enabled
        tbbPickScanner.Enabled = Enabled
        tbbAdvanced.Enabled = Enabled
        tbbRemoveUnusable.Enabled = Enabled
        tsmImageTools.Enabled = Enabled
        tbbSlideshow.Enabled = Enabled
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Resets the form to an empty batch whose tree has a single root named and captioned "Batch".
    ''' Other handlers recognise the root by that text. Users are loaded only when this
    ''' workstation's require_login_batchscan option is exactly "yes".
    ''' </summary>
    Public Sub NewBatch()
        colScannedDocs.Clear()
        tvwScans.Nodes.Clear()
        Dim tnBatch As TreeNode = tvwScans.Nodes.Add("Batch", "Batch")
        tnBatch.ImageKey = "batch"
        tnBatch.SelectedImageKey = "batch"
        thumbView.Items.Clear()
        imgMain.Image = Nothing
        imgMain.Annotations.Layers.Clear()
        lvwExceptions.Items.Clear()

        If AppOptions.GetOptionByWorkstation("require_login_batchscan") = "yes" Then
            LoadUsers()
        End If

        tbbProcessBatch.Text = "Process Batch"
        pnlStatus.Visible = False
        bComplete = False

    End Sub

    ''' <summary>
    ''' Deletes each scan's temp image and every path in colImagesToDelete. Files that don't exist
    ''' are skipped. Delete errors are ignored, so one locked file does not stop the rest.
    ''' </summary>
    Public Sub CleanupTempImages()
        For Each scan As ScanData In colScannedDocs
            Dim sFilename = sTempPath & scan.TempFilename
            If IO.File.Exists(sFilename) Then
                Try
                    IO.File.Delete(sFilename)
                Catch ex As Exception

                End Try
            End If
        Next
        For Each sFilename As String In colImagesToDelete
            If IO.File.Exists(sFilename) Then
                Try
                    IO.File.Delete(sFilename)
                Catch ex As Exception

                End Try
            End If
        Next
    End Sub

#End Region

#Region " User-Triggered Events "

    ''' <summary>
    ''' On Delete, the root only beeps. For a document node, the GUIDs of its child pages are
    ''' gathered first and deleted once the loop over the child nodes has finished. For a page node,
    ''' the selection moves to the parent document and its thumbnails are shown before that one page
    ''' is deleted.
    ''' </summary>
    Private Sub tvwScans_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim colGuidsToDestroy As New Collection

        If e.KeyCode = Keys.Delete Then
            If Not tvwScans.SelectedNode Is Nothing Then
                Dim tnToRemove As TreeNode = tvwScans.SelectedNode
                If tnToRemove.Text = "Batch" Then
                    Beep()
                Else
                    If tnToRemove.ImageKey = "document" Then
                        ' Get the Guid for this doc
                        For Each tnPage As TreeNode In tnToRemove.Nodes
                            Dim sGUID As String = CType(tnPage.Tag, String)
                            colGuidsToDestroy.Add(sGUID)
                        Next
                    Else
                        Dim sGUID As String = CType(tnToRemove.Tag, String)
                        tnToRemove = tnToRemove.Parent
                        tvwScans.SelectedNode = tnToRemove
                        ShowThumbs(tnToRemove.Text)
                        DeleteScan(sGUID)
                    End If
                End If

                ' Do the Deleting
                For Each sGUID As String In colGuidsToDestroy
                    DeleteScan(sGUID)
                Next
            End If
        End If
    End Sub

    Private Sub lvwExceptions_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        _ExceptionSelection()
    End Sub

    ''' <summary>
    ''' Finds the scan whose GUID matches the selected exception, shows it and selects its tree
    ''' node. That selection is made in code, so tvwScans_AfterSelect does not reopen the page.
    ''' </summary>
    Private Sub _ExceptionSelection()
        If lvwExceptions.SelectedItems.Count <> 1 Then Exit Sub

        Dim selection As ScanData = Nothing
        Dim ex As ScanException = DirectCast(lvwExceptions.SelectedItems(0).Tag, ScanException)

        For Each scan As ScanData In colScannedDocs
            If scan.GUID = ex.GUID Then
                selection = scan
                Exit For
            End If
        Next

        If selection IsNot Nothing Then
            ShowPage(selection)
            tvwScans.SelectedNode = GetPageNode(selection)
        End If
    End Sub

    Private Sub miDeskew_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DeskewImage()
    End Sub

    Private Sub miRotate180_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RotateImage(180)
    End Sub

    ''' <summary>
    ''' A left turn is requested as 270 and a right turn as 90, matching the toolbar handlers below.
    ''' </summary>
    Private Sub mIRotateLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RotateImage(270)
    End Sub

    Private Sub miRotateRight_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RotateImage(90)
    End Sub

    ''' <summary>
    ''' Frames are ordered by document number as text, then by page. As text, "10" sorts before "9".
    ''' The slideshow opens only if there is at least one scan. It stays non-modal, and
    ''' _slideshowForm keeps a reference so processing or a new scan can close it. Annotations added
    ''' in the slideshow are reported through MarkAnnotationAdded.
    ''' </summary>
    Private Sub tbbSlideshow_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frames As New List(Of SlideshowFrame)

        Dim q = From d As ScanData In colScannedDocs
                Order By d.DocNumber Ascending, d.Page Ascending

        For Each s In q
            With frames
                .Add(New SlideshowFrame With {
                         .ImageFilename = sTempPath & s.TempFilename,
                         .Caption = s.DocNumber & " Page " & s.Page,
                         .DocId = s.DocID,
                         .DocumentPage = s.Page})

            End With
        Next
        If frames.Count > 0 Then
            Dim f As New frmSlideshow

            _slideshowForm = f
            AddHandler f.AnnotationAdded, AddressOf MarkAnnotationAdded
            AddHandler _slideshowForm.FormClosing, AddressOf SlideShowClosing

            f.Images = frames
            f.Owner = Me
            f.BatchScanParentForm = Me
            f.Show()
        End If
    End Sub
    ''' <summary>
    ''' Records a document and page pair in DocsWithAnnotations only if that pair is not already
    ''' present, so repeated annotations on one page add one entry.
    ''' </summary>
    Private Sub MarkAnnotationAdded(ByVal docId As Integer, ByVal pageNumber As Integer)
        If Not DocsWithAnnotations.Where(Function(d) d.DocId = docId AndAlso d.PageNumber = pageNumber).Any Then
            Dim a As AnnotatedDoc
            a.DocId = docId
            a.PageNumber = pageNumber
            DocsWithAnnotations.Add(a)
        End If
    End Sub

    Private Sub tbbRemoveUnusable_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveUnusable()
    End Sub

    Private Sub tbbProcessBatch_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The open slideshow is closed before the batch is processed.
        If _slideshowForm IsNot Nothing Then
            _slideshowForm.Close()
        End If
        DoProcess()
    End Sub

    Private Sub tbbScan_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Let's do a "batch scan"
        Dim tn As TreeNode = tvwScans.SelectedNode

        ' _lastPages is rebuilt on every scan. With no usable selection it stays empty.
        _lastPages.Clear()

        If tn Is Nothing Then
            tvwScans.SelectedNode = tvwScans.Nodes(0)

        Else
            ' Make sure we're not somewhere dumb
            If tn.Text <> "Batch" Then
                Dim pnode As TreeNode = Nothing
                Dim pagenode As TreeNode
                ' We need to figure out what page we want to start at, always does Last page plus one
                If tn.ImageKey = "document" Then
                    For Each pagenode In tn.Nodes
                        ' get last page
                        If pagenode.Text.StartsWith("< page ") Then
                            Exit For
                        Else
                            pnode = pagenode
                        End If
                    Next

                ElseIf tn.ImageKey = "page" Or tn.ImageKey = "warning" Then
                    pnode = tn
                End If

                ' Figure out which page we want to start with
                If pnode Is Nothing Then
                    tvwScans.SelectedNode = tvwScans.Nodes(0)
                Else
                    ' Get the last page object
                    Dim iPage As Integer
                    ' "Page 5" gives 5 - 1 = 4. A placeholder "< page 6 >" is reduced to "6 " and
                    ' Val returns 6.
                    If pnode.Text.StartsWith("Page") Then
                        iPage = Val(pnode.Text.Replace("Page ", "")) - 1
                    Else
                        iPage = Val(pnode.Text.Replace("< page ", "").Replace(">", ""))
                    End If
                    ' The document's details are taken from the first scan whose DocNumber equals
                    ' pnode's parent text. FoundInDatabase is true only when that scan's DocID is
                    ' above zero.
                    For Each scan As ScanData In colScannedDocs
                        ' Load the doc
                        If scan.DocNumber = pnode.Parent.Text Then

                            Dim lpinfo As LastPageInfo
                            lpinfo.DocNumber = scan.DocNumber
                            lpinfo.DeptCode = scan.DeptCode
                            lpinfo.Page = iPage
                            lpinfo.TotalPages = scan.DocPages
                            lpinfo.FoundInDatabase = scan.DocID > 0
                            lpinfo.DocId = scan.DocID
                            _lastPages.Add(lpinfo)

                            Exit For
                        End If
                    Next

                End If
            End If
        End If

        ' The scan button stays disabled while scanning runs. The folder feed is used instead of
        ' the scanner when tbbScanFromFolder is checked.
        tbbScan.Enabled = False
        If _slideshowForm IsNot Nothing Then
            _slideshowForm.Close()
        End If
        If tbbScanFromFolder.Checked Then
            TestImageFeed()
        Else
            DoBatchScan()
        End If

        tbbSlideshow.Enabled = True
        tsmImageTools.Enabled = True
        tbbScan.Enabled = True
        _hasUnprocessed = True

    End Sub

    ''' <summary>
    ''' Shows the TWAIN source picker, then displays the product name of the default device.
    ''' </summary>
    Private Sub tbbPickScanner_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        twainBatch.ShowSelectSource()
        tbtScanner.Text = twainBatch.Devices.Default.Identity.ProductName
    End Sub

    Private Sub tbbRotateRight_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RotateImage(90)
    End Sub

    Private Sub tbbRotateLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RotateImage(270)
    End Sub

    Private Sub tbbRotate180_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        RotateImage(180)
    End Sub

    Private Sub DeskewImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        DeskewImage()
    End Sub

    Private Sub lvwExceptions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lvwExceptions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

#End Region

End Class

End Namespace
