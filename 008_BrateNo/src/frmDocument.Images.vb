Imports System.IO

Namespace BrateNo
''' <summary>
''' The document's pages: paging the viewer (next, previous, the page typed) and the thumbnails,
''' and the page menus of the thumbnails and the viewer: Replace, Delete and Set type act on the
''' page shown; the changes wait in dtImages (and colImagesToDelete) until the document is saved,
''' as scanned pages do. The viewer can be detached into a window of its own.
''' </summary>
Partial Public Class frmDocument

    ''' <summary>True once a page has been moved up or down since the pages were last stored.</summary>
    Private _pagesMoved As Boolean

    ''' <summary>The viewer's page menu acts as the thumbnails' does (inserting as frmDocument.Scan.vb does).</summary>
    Private Sub frmDocument_LoadImagePages(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddHandler ImageControl.miImagePopInsertBefore.Click, AddressOf InsertBefore_Click
        AddHandler ImageControl.miImagePopInsertAfter.Click, AddressOf InsertAfter_Click
        AddHandler ImageControl.miImagePopReplace.Click, AddressOf Replace_Click
        AddHandler ImageControl.miImagePopDeleteImage.Click, AddressOf DeleteImage_Click
        AddHandler ImageControl.miImagePopSetType.DropDownItemClicked, AddressOf SetType_DropDownItemClicked
    End Sub

#Region "Paging"

    ''' <summary>Shows page <paramref name="page"/>; a page the document doesn't have leaves the page shown.</summary>
    Private Sub ShowImage(ByVal page As Integer)
        LoadImage(page, True, True, True)
        UpdateCurrentImage()
    End Sub

    Private Sub ImageControl_LoadNextPage() Handles ImageControl.LoadNextPage
        ShowImage(iCurrentImage + 1)
    End Sub

    Private Sub ImageControl_LoadPreviousPage() Handles ImageControl.LoadPreviousPage
        ShowImage(iCurrentImage - 1)
    End Sub

    Private Sub ImageControl_LoadPage(ByVal page As Integer) Handles ImageControl.LoadPage
        ShowImage(page)
    End Sub

    Private Sub tvThumbs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tvThumbs.SelectedIndexChanged
        If tvThumbs.SelectedIndices.Count > 0 Then ShowImage(tvThumbs.SelectedIndices(0) + 1)
    End Sub

    ''' <summary>Show/Hide Thumbnails: the thumbnail pane beside the viewer, one thumbnail a page.</summary>
    Private Sub tbbThumbnails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbThumbnails.ItemClick
        splitImaging.Panel2Collapsed = Not tbbThumbnails.Down
        If tbbThumbnails.Down Then LoadThumbs()
    End Sub

    ''' <summary>View > Save Default Zoom: this workstation opens documents at the zoom shown.</summary>
    Private Sub tbbSetDefaultZoom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbSetDefaultZoom.ItemClick
        AppOptions.SetOptionByWorkstation("default_zoom", ImageControl.tscZoom.Text)
    End Sub

#End Region

#Region "Page menus"

    ''' <summary>Replace...: the pages scanned take the place of the page shown.</summary>
    Private Sub Replace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbbThumbReplace.Click
        If mLocked Or iCurrentImage < 1 Then Exit Sub
        Dim page As Integer = iCurrentImage
        _RemovePage(page)
        ScanPages(page)
    End Sub

    ''' <summary>Delete Page: the page shown leaves the document and the next one is shown in its place.</summary>
    Private Sub DeleteImage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tbbThumbDelete.Click
        If mLocked Or iCurrentImage < 1 Then Exit Sub
        _RemovePage(iCurrentImage)
        ImageControl.imgMain.Images.Clear()
        ShowImage(Math.Min(iCurrentImage, iTotalImages))
        If iTotalImages = 0 Then iCurrentImage = 0
        If bThumbsLoaded Then LoadThumbs()
    End Sub

    ''' <summary>
    ''' Takes a page out of dtImages: a stored page is queued in colImagesToDelete (by ImageID), a
    ''' page not saved yet loses its temp file. The pages after it move down one.
    ''' </summary>
    Private Sub _RemovePage(ByVal page As Integer)
        Dim dr As DataRow = dtImages.Rows(page - 1)
        If CBool(dr!New) Then
            File.Delete(Path.Combine(dr!Path & "", dr!Filename & ""))
        Else
            colImagesToDelete.Add(CInt(dr!ImageID))
        End If
        dtImages.Rows.Remove(dr)
        For Each r As DataRow In dtImages.Rows
            If Val(r!Page) > page Then r!Page = Val(r!Page) - 1
        Next
        iTotalImages = dtImages.Rows.Count
        bDirty = True
    End Sub

    ''' <summary>The thumbnails' menu offers its page actions while the document is unlocked, those on a page when one is shown.</summary>
    Private Sub cmThumbs_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmThumbs.Opening
        tbbThumbInsertBefore.Enabled = IsUnlocked
        tbbThumbInsertAfter.Enabled = IsUnlocked
        tbbThumbReplace.Enabled = IsUnlocked And iCurrentImage > 0
        tbbThumbSetType.Enabled = IsUnlocked And iCurrentImage > 0
        tbbThumbDelete.Enabled = IsUnlocked And iCurrentImage > 0
    End Sub

    Private Sub btnMoveImageUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMoveImageUp.Click
        _MovePage(-1)
    End Sub

    Private Sub btnMoveImageDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMoveImageDown.Click
        _MovePage(1)
    End Sub

    ''' <summary>
    ''' The page shown changes places with the page before (-1) or after (1) it and stays shown; the
    ''' new order is stored with the document (_SaveImages names each page's file by its number).
    ''' </summary>
    Private Sub _MovePage(ByVal offset As Integer)
        Dim other As Integer = iCurrentImage + offset
        If mLocked Or iCurrentImage < 1 Or other < 1 Or other > iTotalImages Then Exit Sub
        Dim shown As DataRow = dtImages.Rows(iCurrentImage - 1)
        Dim swapped As DataRow = dtImages.Rows(other - 1)
        Dim values() As Object = shown.ItemArray
        shown.ItemArray = swapped.ItemArray
        swapped.ItemArray = values
        shown!Page = iCurrentImage
        swapped!Page = other
        _pagesMoved = True
        bDirty = True
        ShowImage(other)
        If bThumbsLoaded Then LoadThumbs()
    End Sub

    ''' <summary>Image Type / Set type: the page shown takes the type picked (the item's Tag is its ImageTypeID).</summary>
    Private Sub SetType_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles tbbThumbSetType.DropDownItemClicked
        If mLocked Or iCurrentImage < 1 Then Exit Sub
        dtImages.Rows(iCurrentImage - 1)!ImageTypeID = e.ClickedItem.Tag
        bDirty = True
    End Sub

#End Region

#Region "Viewer"

    ''' <summary>
    ''' A page of an unlocked document turned in the viewer is kept turned, with its notes: it waits
    ''' in a temp file (the stored file named in OldPath/OldFilename) until the document is saved.
    ''' </summary>
    Private Sub ImageControl_ImageRotated(ByVal rotation As Atalasoft.Annotate.DocumentRotation) Handles ImageControl.ImageRotated
        If mLocked Or iCurrentImage < 1 Then Exit Sub
        Dim dr As DataRow = dtImages.Rows(iCurrentImage - 1)
        If Not CBool(dr!New) AndAlso dr!OldFilename & "" = "" Then
            dr!OldFilename = dr!Filename
            dr!OldPath = dr!Path
            dr!Filename = Guid.NewGuid.ToString & ".tif"
            dr!Path = Path.GetTempPath()
        End If
        Dim encoder As New Atalasoft.Imaging.Codec.TiffEncoder(Atalasoft.Imaging.Codec.TiffCompression.Deflate)
        encoder.Xmp = ImageControl.imgMain.Annotations.Save(New Atalasoft.Annotate.Formatters.XmpFormatter(System.Xml.Formatting.None, 0, True, True))
        ImageControl.imgMain.Image.Save(Path.Combine(dr!Path & "", dr!Filename & ""), encoder, Nothing)
        bDirty = True
        If bThumbsLoaded Then LoadThumbs()
    End Sub

    ''' <summary>Plus and minus pressed in the viewer zoom the page in and out.</summary>
    Private Sub ImageControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ImageControl.KeyDown
        Select Case e.KeyCode
            Case Keys.Add, Keys.Oemplus
                ZoomIn()
            Case Keys.Subtract, Keys.OemMinus
                ZoomOut()
        End Select
    End Sub

#End Region

#Region "Detached viewer"

    ''' <summary>Detach: the viewer moves to a window of its own (frmDetachedImage) until the user closes that window.</summary>
    Private Sub tbbDetachViewer_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tbbDetachViewer.ItemClick
        If _viewerDetached Then Exit Sub
        _viewerForm = New frmDetachedImage
        AddHandler _viewerForm.UserClosingForm, AddressOf _AttachViewer
        _viewerForm.Controls.Add(ImageControl)
        _viewerDetached = True
        _viewerForm.Show()
    End Sub

    ''' <summary>The viewer window closed by the user gives the viewer back to the document.</summary>
    Private Sub _AttachViewer()
        splitImaging.Panel1.Controls.Add(ImageControl)
        ImageControl.BringToFront()
        _viewerDetached = False
    End Sub

    ''' <summary>The viewer window hidden while another window was active shows again with its document.</summary>
    Private Sub frmDocument_ActivatedViewer(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If _viewerDetached Then _viewerForm.Show()
    End Sub

    Private Sub frmDocument_FormClosedViewer(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If _viewerDetached Then _viewerForm.CloseWithoutNotify()
    End Sub

#End Region

#Region "Save"

    ''' <summary>
    ''' Stores the page changes with the document: a page turned replaces its stored file, the pages
    ''' deleted or replaced lose their Images row and file (a page taking their number takes their file name), then the new pages
    ''' and page numbers are stored (_SaveImages), then each page's image type.
    ''' </summary>
    Private Sub _SaveImageChanges()
        Dim sImagesPath As String = AppOptions.GetOption("resource_path") & "\Images\"
        For Each dr As DataRow In dtImages.Rows
            If CBool(dr!New) OrElse dr!OldFilename & "" = "" Then Continue For
            File.Copy(Path.Combine(dr!Path & "", dr!Filename & ""), Path.Combine(dr!OldPath & "", dr!OldFilename & ""), True)
            File.Delete(Path.Combine(dr!Path & "", dr!Filename & ""))
        Next
        Using db As New ServerDataDC(SqlConnectionString)
            For Each imageId As Integer In colImagesToDelete
                Dim stored As Image = db.Images.First(Function(i) i.ImageID = imageId)
                File.Delete(sImagesPath & stored.RelativePath & "\" & stored.Filename)
                db.Images.DeleteOnSubmit(stored)
            Next
            db.SubmitChanges()
        End Using
        _SaveImages()
        Using db As New ServerDataDC(SqlConnectionString)
            For Each stored As Image In db.Images.Where(Function(i) i.DocID = CInt(lDocID))
                Dim dr As DataRow = dtImages.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) Val(r!Page) = stored.PageNumber)
                If dr IsNot Nothing Then stored.ImageTypeID = CInt(dr!ImageTypeID)
            Next
            db.SubmitChanges()
        End Using
    End Sub

#End Region

End Class
End Namespace
