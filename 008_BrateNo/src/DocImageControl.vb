Imports System.Windows.Forms
Imports System.Drawing

Namespace BrateNo
''' <summary>
''' The page viewer of the document and historical index screens: imgMain shows one page, the
''' toolbar pages, zooms, rotates and cleans it, and draws notes and redactions over it. The form
''' that holds it owns the pages: paging only raises LoadPage, LoadNextPage and LoadPreviousPage,
''' and the form puts the page it picks into imgMain.
''' </summary>
Public Class DocImageControl

    Public Event LoadPage(ByVal page As Integer)
    Public Event LoadNextPage()
    Public Event LoadPreviousPage()
    ''' <summary>The page shown was turned (Rotate Left/Right); the holding form keeps the turned page.</summary>
    Public Event ImageRotated(ByVal rotation As Atalasoft.Annotate.DocumentRotation)

    Private _showTransparentRedactions As Boolean
    Private _solidRedactionBrush As New Atalasoft.Annotate.AnnotationBrush(Color.Black)
    Private _transparentRedactionBrush As New Atalasoft.Annotate.AnnotationBrush(Color.FromArgb(128, 0, 0, 128))
    Private _imageMode As ImageMode = ImageMode.Drag
    Private _creatingAnnotation As Boolean
    Private WithEvents _regionSelector As New Atalasoft.Imaging.WinControls.RectangleSelection

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Redactions show half-transparent on screen while this is True, so the text under them can
    ''' still be read; saved and printed pages always get the solid brush.
    ''' </summary>
    Public Property ShowTransparentRedactions As Boolean
        Get
            Return _showTransparentRedactions
        End Get
        Set(value As Boolean)
            _showTransparentRedactions = value
            SetRedactionViewMode(value)
        End Set
    End Property

    Public Property SolidRedactionBrush As Atalasoft.Annotate.AnnotationBrush
        Get
            Return _solidRedactionBrush
        End Get
        Set(value As Atalasoft.Annotate.AnnotationBrush)
            _solidRedactionBrush = value
        End Set
    End Property

    Public Property TransparentRedactionBrush As Atalasoft.Annotate.AnnotationBrush
        Get
            Return _transparentRedactionBrush
        End Get
        Set(value As Atalasoft.Annotate.AnnotationBrush)
            _transparentRedactionBrush = value
        End Set
    End Property

#End Region

#Region "Zoom"

    ''' <summary>
    ''' The zoom list the toolbar offers; the same entries the workstation's default zoom is picked
    ''' from.
    ''' </summary>
    Public Sub LoadZoomRates()
        tscZoom.Items.Clear()
        tscZoom.Items.Add("Page Width")
        tscZoom.Items.Add("Whole Page")
        For Each zoomRate In New Integer() {25, 50, 75, 100, 125, 150, 200, 300, 400}
            tscZoom.Items.Add(zoomRate & "%")
        Next
    End Sub

    ''' <summary>
    ''' Applies the zoom named in tscZoom: Page Width and Whole Page fit the page, anything else is
    ''' read as a percentage ("75%" or "75"). Text with no number leaves the zoom as it is.
    ''' </summary>
    Public Sub ZoomImage()
        Dim zoomText As String = tscZoom.Text.Trim
        Select Case zoomText.Replace(" ", "").ToUpper
            Case "PAGEWIDTH"
                imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.FitToWidth
            Case "WHOLEPAGE"
                imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.BestFitShrinkOnly
            Case Else
                Dim zoomRate As Double = Val(zoomText)
                If zoomRate > 0 Then
                    imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.None
                    imgMain.Zoom = zoomRate / 100
                End If
        End Select
    End Sub

    Private Sub tscZoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscZoom.SelectedIndexChanged
        ZoomImage()
    End Sub

    Private Sub tscZoom_KeyDown(sender As Object, e As KeyEventArgs) Handles tscZoom.KeyDown
        If e.KeyCode = Keys.Enter Then
            ZoomImage()
            e.SuppressKeyPress = True
        End If
    End Sub

#End Region

#Region "Paging"

    Private Sub tsbPreviousImage_Click(sender As Object, e As EventArgs) Handles tsbPreviousImage.Click
        RaiseEvent LoadPreviousPage()
    End Sub

    Private Sub tsbNextImage_Click(sender As Object, e As EventArgs) Handles tsbNextImage.Click
        RaiseEvent LoadNextPage()
    End Sub

    ''' <summary>
    ''' Enter in the page box asks for the page typed: "3" or "3 of 10" both give page 3.
    ''' </summary>
    Private Sub tstCurrentImage_KeyDown(sender As Object, e As KeyEventArgs) Handles tstCurrentImage.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Dim page As Integer = CInt(Math.Max(Math.Min(Val(tstCurrentImage.Text), Integer.MaxValue), 0))
            RaiseEvent LoadPage(page)
        End If
    End Sub

    Private Sub imgMain_KeyDown(sender As Object, e As KeyEventArgs) Handles imgMain.KeyDown
        Select Case e.KeyCode
            Case Keys.PageDown
                RaiseEvent LoadNextPage()
            Case Keys.PageUp
                RaiseEvent LoadPreviousPage()
            Case Keys.Delete
                ' Embedded images carry batch labels and are not deleted from here.
                Dim active = imgMain.Annotations.ActiveAnnotation
                If active IsNot Nothing AndAlso Not TypeOf active Is Atalasoft.Annotate.UI.EmbeddedImageAnnotation Then
                    active.Remove()
                End If
            Case Else
                ' The other keys go to the holding form as the viewer's own.
                OnKeyDown(e)
        End Select
    End Sub

#End Region

#Region "Tools"

    ''' <summary>
    ''' Sets what the mouse does over the page. Every change ends a pending region or annotation
    ''' first, so only one tool is ever active.
    ''' </summary>
    Public Sub SetImageMode(ByVal pImageMode As ImageMode)
        _imageMode = pImageMode
        _creatingAnnotation = False
        _regionSelector.Cancel()
        imgMain.Cursor = Cursors.Default
        imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.None

        tsbHand.Checked = (pImageMode = ImageMode.Drag OrElse pImageMode = ImageMode.PanTool)
        tsbSelect.Checked = (pImageMode = ImageMode.SelectTool)
        tsbRubberband.Checked = (pImageMode = ImageMode.Zoom)

        Select Case pImageMode
            Case ImageMode.Drag, ImageMode.PanTool
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.View
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Pan
            Case ImageMode.SelectTool
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.Author
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.None
            Case ImageMode.Zoom, ImageMode.CropTool, ImageMode.CopyImageTool, ImageMode.Dilate, ImageMode.Erode, ImageMode.DilationRegion, ImageMode.ErosionRegion
                ' These tools work on a rectangle dragged over the page; the work is done when
                ' the rectangle is finished.
                _regionSelector.Active = True
                _regionSelector.Parent = imgMain
                imgMain.Selection = _regionSelector
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.View
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.Selection
                imgMain.Cursor = Cursors.Cross
            Case ImageMode.AnnRedact, ImageMode.AnnNote
                Dim annotation As Atalasoft.Annotate.UI.AnnotationUI
                If pImageMode = ImageMode.AnnRedact Then
                    annotation = New Atalasoft.Annotate.UI.RectangleAnnotation() With {.Fill = _CurrentRedactionBrush()}
                Else
                    annotation = New Atalasoft.Annotate.UI.TextAnnotation() With {.Fill = New Atalasoft.Annotate.AnnotationBrush(Color.LightYellow)}
                End If
                imgMain.MouseTool = Atalasoft.Imaging.WinControls.MouseToolType.None
                imgMain.Annotations.InteractMode = Atalasoft.Annotate.AnnotateInteractMode.Author
                imgMain.Cursor = Cursors.Cross
                imgMain.Annotations.CreateAnnotation(annotation, 0)
                _creatingAnnotation = True
        End Select
    End Sub

    ''' <summary>
    ''' Gives every redaction (each rectangle on the current layer) the transparent brush when show
    ''' is True, else the solid one. Callers switch to solid before saving the annotations.
    ''' </summary>
    Public Sub SetRedactionViewMode(ByVal show As Boolean)
        If imgMain.Annotations.CurrentLayer Is Nothing Then Exit Sub
        For Each ann As Atalasoft.Annotate.UI.AnnotationUI In imgMain.Annotations.CurrentLayer.Items
            If TypeOf ann Is Atalasoft.Annotate.UI.RectangleAnnotation Then
                DirectCast(ann, Atalasoft.Annotate.UI.RectangleAnnotation).Fill = If(show, _transparentRedactionBrush, _solidRedactionBrush)
            End If
        Next
        imgMain.Invalidate()
    End Sub

    Private Function _CurrentRedactionBrush() As Atalasoft.Annotate.AnnotationBrush
        Return If(_showTransparentRedactions, _transparentRedactionBrush, _solidRedactionBrush)
    End Function

    Private Sub imgMain_MouseUp(sender As Object, e As MouseEventArgs) Handles imgMain.MouseUp
        If _creatingAnnotation Then
            _creatingAnnotation = False
            If imgMain.Annotations.CountAnnotations > 0 Then
                Dim items = imgMain.Annotations.Layers(0).Items
                Dim ann = items(items.Count - 1)
                If TypeOf ann Is Atalasoft.Annotate.UI.TextAnnotation Then
                    DirectCast(ann, Atalasoft.Annotate.UI.TextAnnotation).EditMode = True
                End If
            End If
            SetImageMode(ImageMode.SelectTool)
        End If
    End Sub

    ''' <summary>
    ''' A finished rectangle does the work of the region tool in use, then the pan tool returns.
    ''' </summary>
    Private Sub _regionSelector_Changed(sender As Object, e As Atalasoft.Imaging.WinControls.RubberbandEventArgs) Handles _regionSelector.Changed
        If imgMain.Image Is Nothing OrElse e.Bounds.Width <= 0 OrElse e.Bounds.Height <= 0 Then Exit Sub
        Dim bounds As Rectangle = Rectangle.Intersect(e.Bounds, New Rectangle(0, 0, imgMain.Image.Width, imgMain.Image.Height))
        If bounds.IsEmpty Then Exit Sub

        Select Case _imageMode
            Case ImageMode.Zoom
                ' The rectangle is fitted to the viewer's width.
                imgMain.AutoZoom = Atalasoft.Imaging.WinControls.AutoZoomMode.None
                imgMain.Zoom = imgMain.ClientSize.Width / CDbl(bounds.Width)
                imgMain.ScrollPosition = New Point(CInt(-bounds.X * imgMain.Zoom), CInt(-bounds.Y * imgMain.Zoom))
                tscZoom.Text = CInt(imgMain.Zoom * 100) & "%"
            Case ImageMode.CropTool
                Dim crop As New Atalasoft.Imaging.ImageProcessing.CropCommand()
                crop.CropRect = bounds
                imgMain.Undos.Add("Crop Image", True)
                imgMain.ApplyCommand(crop)
            Case ImageMode.CopyImageTool
                Dim crop As New Atalasoft.Imaging.ImageProcessing.CropCommand()
                crop.CropRect = bounds
                Using part = crop.Apply(imgMain.Image).Image
                    Clipboard.SetImage(part.ToBitmap())
                End Using
            Case ImageMode.Dilate, ImageMode.DilationRegion
                _Morpho(Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentMode.Dilate, bounds, "Dilate Image")
            Case ImageMode.Erode, ImageMode.ErosionRegion
                _Morpho(Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentMode.Erode, bounds, "Erode Image")
        End Select
        SetImageMode(ImageMode.Drag)
    End Sub

    ''' <summary>
    ''' Only the rectangle is processed and laid back at the same spot, so the rest of the page is
    ''' untouched.
    ''' </summary>
    Private Sub _Morpho(mode As Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentMode, bounds As Rectangle, undoText As String)
        Dim crop As New Atalasoft.Imaging.ImageProcessing.CropCommand()
        crop.CropRect = bounds
        Dim part = crop.Apply(imgMain.Image).Image
        Dim changed = New Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentCommand(mode).Apply(part).Image
        imgMain.Undos.Add(undoText, True)
        imgMain.Image = New Atalasoft.Imaging.ImageProcessing.OverlayCommand(changed, bounds.Location).Apply(imgMain.Image).Image
        part.Dispose()
        imgMain.Update()
    End Sub

    Private Sub _Rotate(rotation As Atalasoft.Annotate.DocumentRotation)
        If imgMain.Image Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        imgMain.RotateDocument(rotation)
        Me.Cursor = Cursors.Default
        RaiseEvent ImageRotated(rotation)
    End Sub

    Private Sub _Deskew()
        If imgMain.Image Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        imgMain.Undos.Add("Deskew Image", True)
        imgMain.ApplyCommand(New Atalasoft.Imaging.ImageProcessing.Document.AutoDeskewCommand)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Despeckling opens the page (erode, then dilate), which takes single dark pixels away and
    ''' leaves strokes as they were.
    ''' </summary>
    Private Sub _Despeckle()
        If imgMain.Image Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        imgMain.Undos.Add("Despeckle Image", True)
        imgMain.ApplyCommand(New Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentCommand(Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentMode.Erode))
        imgMain.ApplyCommand(New Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentCommand(Atalasoft.Imaging.ImageProcessing.Document.MorphoDocumentMode.Dilate))
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsbHand_Click(sender As Object, e As EventArgs) Handles tsbHand.Click
        SetImageMode(ImageMode.Drag)
    End Sub

    Private Sub tsbSelect_Click(sender As Object, e As EventArgs) Handles tsbSelect.Click
        SetImageMode(ImageMode.SelectTool)
    End Sub

    Private Sub tsbRubberband_Click(sender As Object, e As EventArgs) Handles tsbRubberband.Click
        SetImageMode(ImageMode.Zoom)
    End Sub

    Private Sub tsbRotateLeft_Click(sender As Object, e As EventArgs) Handles tsbRotateLeft.Click
        _Rotate(Atalasoft.Annotate.DocumentRotation.Rotate270)
    End Sub

    Private Sub tsbRotateRight_Click(sender As Object, e As EventArgs) Handles tsbRotateRight.Click
        _Rotate(Atalasoft.Annotate.DocumentRotation.Rotate90)
    End Sub

    Private Sub tsbDeskew_Click(sender As Object, e As EventArgs) Handles tsbDeskew.Click, miImagePopDeskew.Click
        _Deskew()
    End Sub

    Private Sub tsbDespeckle_Click(sender As Object, e As EventArgs) Handles tsbDespeckle.Click, miImagePopDespeckle.Click
        _Despeckle()
    End Sub

    Private Sub ErodeToolstripButton_Click(sender As Object, e As EventArgs) Handles ErodeToolstripButton.Click
        SetImageMode(ImageMode.Erode)
    End Sub

    Private Sub DilateToolstripButton_Click(sender As Object, e As EventArgs) Handles DilateToolstripButton.Click
        SetImageMode(ImageMode.Dilate)
    End Sub

    Private Sub ToolStripButtonCropImage_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCropImage.Click
        SetImageMode(ImageMode.CropTool)
    End Sub

    Private Sub tsbTextAnn_Click(sender As Object, e As EventArgs) Handles tsbTextAnn.Click
        SetImageMode(ImageMode.AnnNote)
    End Sub

    Private Sub tsbRedact_Click(sender As Object, e As EventArgs) Handles tsbRedact.Click
        SetImageMode(ImageMode.AnnRedact)
    End Sub

    Private Sub tsbCopySelection_Click(sender As Object, e As EventArgs) Handles tsbCopySelection.Click
        SetImageMode(ImageMode.CopyImageTool)
    End Sub

    ' tsbCopyText (text recognition), tsbRemoveBorders and the page menu's Insert before/after,
    ' Replace, Delete image and Set type are left without an action here: no caller reads what
    ' they do, and the holding form owns its pages (frmDocument fills miImagePopSetType itself).

#End Region

End Class
End Namespace
