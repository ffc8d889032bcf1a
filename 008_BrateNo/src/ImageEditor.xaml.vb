' Shows one page at a time from a list of image sets, draws locked margin guide lines over it, and
' lets the user pan, magnify, zoom, print, add or remove pages and place label stamps. Navigation
' goes through LoadPage, which sets CurrentPage and starts the background worker. DoWork moves the
' current image set to that page and converts its bitmap, and RunWorkerCompleted passes the image
' to ShowImage. ShowImage rebuilds the annotation layers, draws the margins, loads the page's
' annotations from the DocumentBinding held in DataContext, and raises DpiUpdated and PageLoaded.
' Stamps, page inserts, page removals and fee recalculation go through that DocumentBinding and
' its page bindings. The _pageLoading flag lets the page-removal handler wait until a running load
' has finished before it changes the image set.
Imports System.ComponentModel
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports Atalasoft.Annotate.Wpf
Imports System.Text.RegularExpressions
Imports System.Windows.Media.Animation
Imports ERecordingModule.Domain
Imports BrateNo.eRecording.UI

Namespace BrateNo
    Partial Public Class ImageEditor
        Implements DocImaging.IeImageEditor
        Implements INotifyPropertyChanged

        ''' <summary>
        ''' Image sets the editor can show. _currentImageSetIndex picks the one used for navigation,
        ''' printing, margins and page edits.
        ''' </summary>
        Private ReadOnly _imageSets As List(Of DocImaging.IImageList) = New List(Of DocImaging.IImageList)
        Private ReadOnly _availableStamps As List(Of IStamp) = New List(Of IStamp)
        ''' <summary>
        ''' Set to -1 by ClearImageSets and to 0 by every AddImageSet. CurrentImageSet indexes the
        ''' list without a check, so this must be a valid index before any page call.
        ''' </summary>
        Private _currentImageSetIndex As Integer
        ''' <summary>
        ''' Holds only the margin lines. The same object is kept for the control's lifetime and is
        ''' added back after ShowImage clears the viewer's layers, which is why ToggleGrid's
        ''' visibility choice carries over from page to page.
        ''' </summary>
        Private ReadOnly _baseOverlayLayer As WpfLayerAnnotation = New WpfLayerAnnotation

        ''' <summary>
        ''' Runs page loads off the UI thread. Its IsBusy state decides whether LoadCurrentPage
        ''' starts a new load at all.
        ''' </summary>
        Private WithEvents _loader As BackgroundWorker = New BackgroundWorker
        ''' <summary>
        ''' Looked up by resource key in the Loaded handler and begun when the stamp dialogs open
        ''' and close, so those dialogs depend on Loaded having already run.
        ''' </summary>
        Private WithEvents ShowBlocker As Storyboard
        Private WithEvents HideBlocker As Storyboard

        Private _mouseTool As DocImaging.EditorToolEnum
        ''' <summary>
        ''' Raised by ShowImage for every page it displays. It carries the resolution text, the size
        ''' text and a flag for standard DPI and page size.
        ''' </summary>
        Public Event DpiUpdated(newDpi As DocImaging.DpiListing)
        Public Event PageLoaded(pageNumber As Integer)
        Public Event PageAdded()

        ''' <summary>
        ''' Page number the next load will request. It is set before the worker starts, so it can
        ''' differ from the image set's own cursor if a load was skipped.
        ''' </summary>
        Private _currentPage As Integer = 0
        Public Property CurrentPage As Integer
            Get
                Return _currentPage
            End Get
            Set(value As Integer)
                _currentPage = value
                NotifyPropertyChanged("CurrentPage")
            End Set
        End Property

        Public Property DeletePageCommand As System.Windows.Input.ICommand

        ''' <summary>
        ''' Becomes True at the end of the first Loaded event. Later Loaded events then reload the
        ''' current page instead of adding the overlay layer a second time.
        ''' </summary>
        Private _loaded As Boolean = False
        ''' <summary>
        ''' True from when a load is started until RunWorkerCompleted finishes.
        ''' </summary>
        Private _pageLoading As Boolean

        Public Sub New()

            ' This call is required by the designer.
            InitializeComponent()

            ' Each editor instance subscribes to the shared page-removed event through the
            ' aggregator, once the designer components exist.
            BrateNo.Common.Core.AlbeTecModule.BrateNoEventAggregator.GetEvent(Of BrateNo.Common.Events.ERecordingPageRemoved)().Subscribe(
                    AddressOf HandleERecordingPackageRemoved)

        End Sub

        ''' <summary>
        ''' Lets queued dispatcher work run until a running background load clears _pageLoading, so the page is
        ''' not removed from the image set while DoWork is reading it.
        ''' </summary>
        Private Sub HandleERecordingPackageRemoved(pageNumber As Integer)
            ' Invoking an empty action at Background priority returns only after higher-priority
            ' queued work has run, such as the worker's completed callback that clears
            ' _pageLoading. The thread is never blocked outright.
            Do While _pageLoading
                Dispatcher.Invoke(System.Windows.Threading.DispatcherPriority.Background, New Action(Sub()
                                                                                                      End Sub))
            Loop

            ' Removal needs the TiffImageList type, so the current set must be one.
            Dim imageSet As DocImaging.TiffImageList = CurrentImageSet
            imageSet.RemovePage(pageNumber)

            ' Keeps a valid page in view. Removing page 1 shows the new page 1 (the old page 2),
            ' and removing page 5 shows page 4.
            Dim newCurrentPage As Integer = If(pageNumber = 1, 1, pageNumber - 1)

            Me.LoadPage(newCurrentPage)

            Dim document = DirectCast(DataContext, DocumentBinding)

            ' Runs after the page count has changed, so the fees reflect the new number of pages.
            document.RecalculateFees()


        End Sub

        ''' <summary>
        ''' Runs once, on the first Loaded event. It registers the margin layer with the viewer,
        ''' sets rotation snapping in 90-degree steps with a 30-degree threshold, and keeps
        ''' annotations inside the image.
        ''' </summary>
        Private Sub AddAnnotationLayers()
            _baseOverlayLayer.Name = "BaseOverlay"
            AnnotationViewer.Annotations.Layers.Add(_baseOverlayLayer)
            AnnotationViewer.Annotations.RotationSnapInterval = 90
            AnnotationViewer.Annotations.RotationSnapThreshold = 30
            AnnotationViewer.Annotations.AnnotationConfinement = Atalasoft.Annotate.AnnotationConfinementMode.Inside
        End Sub

        ''' <summary>
        ''' The index is left at -1, so CurrentImageSet and every page method fail until AddImageSet
        ''' is called.
        ''' </summary>
        Public Sub ClearImageSets()
            _imageSets.Clear()
            _currentImageSetIndex = -1
        End Sub

        ''' <summary>
        ''' Every call resets the selection to the first set, even when other sets were added
        ''' earlier.
        ''' </summary>
        Public Sub AddImageSet(imageset As DocImaging.IImageList)
            _imageSets.Add(imageset)
            _currentImageSetIndex = 0
        End Sub

        Public ReadOnly Property ImageSetCount As Integer
            Get
                Return _imageSets.Count
            End Get
        End Property

        ''' <summary>
        ''' An out-of-range index returns False and keeps the current selection. With two sets,
        ''' index 2 is rejected.
        ''' </summary>
        Public Function SetCurrentImageSet(index As Integer) As Boolean
            If index >= 0 AndAlso index < _imageSets.Count Then
                _currentImageSetIndex = index
                Return True
            Else
                Return False
            End If
        End Function

        Public ReadOnly Property CurrentImageSetIndex As Integer
            Get
                Return _currentImageSetIndex
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing for an out-of-range index instead of throwing.
        ''' </summary>
        Public Function GetImageSet(index As Integer) As DocImaging.IImageList
            Dim result As DocImaging.TiffImageList = Nothing

            If index >= 0 AndAlso index < _imageSets.Count Then
                result = _imageSets(index)
            End If

            Return result
        End Function

        ''' <summary>
        ''' No bounds check: an empty list or an index of -1 throws here.
        ''' </summary>
        Public ReadOnly Property CurrentImageSet As DocImaging.IImageList
            Get
                Return _imageSets(_currentImageSetIndex)
            End Get
        End Property

        ''' <summary>
        ''' NextPage moves the set's own cursor and reports whether it moved. A load starts only in
        ''' that case, and it uses the page the cursor now points at.
        ''' </summary>
        Public Sub LoadNextPage()
            If CurrentImageSet.NextPage() Then
                LoadPage(CurrentImageSet.CurrentPage)
            End If
        End Sub

        Public Sub LoadPrevPage()
            If CurrentImageSet.PreviousPage() Then
                LoadPage(CurrentImageSet.CurrentPage)
            End If
        End Sub

        ''' <summary>
        ''' Both checks read the current set directly and do not depend on CurrentPage.
        ''' </summary>
        Public Function HasNextPage() As Boolean
            Return _imageSets(_currentImageSetIndex).HasNextPage
        End Function

        Public Function HasPrevPage() As Boolean
            Return _imageSets(_currentImageSetIndex).HasPreviousPage
        End Function

        Public Sub LoadPage(page As Integer)
            CurrentPage = page
            LoadCurrentPage()
        End Sub

        ''' <summary>
        ''' _pageLoading is set before the worker is queued, so the removal handler sees the flag
        ''' even before DoWork starts. When the worker is busy, this request is skipped, although
        ''' CurrentPage has already been updated.
        ''' </summary>
        Private Sub LoadCurrentPage()
            If Not _loader.IsBusy Then
                _pageLoading = True
                _loader.RunWorkerAsync(_currentPage)
            End If
        End Sub

        ''' <summary>
        ''' The horizontal resolution is used for both axes. The first page of the set uses
        ''' first-page margins and every other page uses additional-page margins. Clearing the layer
        ''' first stops lines from piling up across page loads. Empty margins leave the layer empty.
        ''' </summary>
        Private Sub AddMargins()
            Dim img As Atalasoft.Imaging.AtalaImage = AnnotationViewer.ImageViewer.Image
            Dim dpi As Integer = img.Resolution.X
            Dim layer = _baseOverlayLayer
            layer.Items.Clear()

            Dim margins As PageMargins
            If CurrentImageSet.CurrentPage = 1 Then
                margins = PageMargins.GetMargins(MarginTypes.eRecordingFirstPage)
            Else
                margins = PageMargins.GetMargins(MarginTypes.eRecordingAdditionalPages)
            End If

            If Not margins.IsEmpty Then
                AddMarginLines(layer, img, dpi, margins)
                LockItems(layer)
            End If
        End Sub

        ''' <summary>
        ''' Makes every item in the layer fixed and unselectable, and attaches a lock object, so the
        ''' margin lines cannot be picked or edited by the user.
        ''' </summary>
        Private Sub LockItems(layer As WpfLayerAnnotation)

            For Each item In layer.Items
                item.CanMove = False
                item.CanResize = False
                item.CanRotate = False
                item.CanSelect = False
                item.Security = New Atalasoft.Annotate.AnnotationLock
            Next
        End Sub

        ''' <summary>
        ''' Reverses LockItems: all edit flags become True and the lock object is removed.
        ''' </summary>
        Private Sub UnlockItems(layer As WpfLayerAnnotation)

            For Each item In layer.Items
                item.CanMove = True
                item.CanResize = True
                item.CanRotate = True
                item.CanSelect = True
                item.Security = Nothing
            Next
        End Sub

        ''' <summary>
        ''' Margin values are multiplied by dpi, so they act as inches. At 300 dpi on a
        ''' 2550-pixel-wide page, Left 1 gives a line at x=300 and Right 0.5 gives one at
        ''' x=2550-150=2400. Each line spans the full width or height of the image.
        ''' </summary>
        Private Sub AddMarginLines(layer As Atalasoft.Annotate.Wpf.WpfLayerAnnotation, image As Atalasoft.Imaging.AtalaImage, dpi As Integer, margins As PageMargins)
            Dim pen As New Atalasoft.Annotate.AnnotationPen(Color.DarkRed)

            Dim wTop = margins.Top
            Dim wLeft = margins.Left
            Dim wRight = margins.Right
            Dim wBottom = margins.Bottom

            ' Example: at 300 dpi the pen is 300/16 = 18.75 pixels wide. The brush is a
            ' translucent red with alpha 32.
            pen.Width = dpi / 16
            pen.Brush = New Atalasoft.Annotate.AnnotationBrush(Color.FromArgb(32, 255, 0, 0))

            Dim p1 = New Drawing.PointF(wLeft * dpi, 0)
            Dim p2 = New Drawing.PointF(wLeft * dpi, image.Height)
            Dim ldata = New Atalasoft.Annotate.LineData(pen, p1, p2)
            Dim line = New Atalasoft.Annotate.Wpf.WpfLineAnnotation(ldata)
            layer.Items.Add(line)

            p1 = New Drawing.PointF(image.Width - wRight * dpi, 0)
            p2 = New Drawing.PointF(image.Width - wRight * dpi, image.Height)
            ldata = New Atalasoft.Annotate.LineData(pen, p1, p2)
            line = New Atalasoft.Annotate.Wpf.WpfLineAnnotation(ldata)
            layer.Items.Add(line)


            p1 = New Drawing.PointF(0, wTop * dpi)
            p2 = New Drawing.PointF(image.Width, wTop * dpi)
            ldata = New Atalasoft.Annotate.LineData(pen, p1, p2)
            line = New Atalasoft.Annotate.Wpf.WpfLineAnnotation(ldata)
            layer.Items.Add(line)

            p1 = New Drawing.PointF(0, image.Height - wBottom * dpi)
            p2 = New Drawing.PointF(image.Width, image.Height - wBottom * dpi)
            ldata = New Atalasoft.Annotate.LineData(pen, p1, p2)
            line = New Atalasoft.Annotate.Wpf.WpfLineAnnotation(ldata)
            layer.Items.Add(line)
        End Sub

        ''' <summary>
        ''' Builds a rectangle at the origin from sizes given in inches. Width 2 and height 1 at 200
        ''' dpi give a 400 x 200 polygon.
        ''' </summary>
        Private Function GetRectAnnotation(width As Integer, height As Integer, dpi As Integer) As Atalasoft.Annotate.Wpf.WpfPolygonAnnotation
            Dim w = width * dpi
            Dim h = height * dpi

            Dim pdata = New Atalasoft.Annotate.PolygonData
            pdata.Points.Add(New Drawing.PointF(0, 0))
            pdata.Points.Add(New Drawing.PointF(w, 0))
            pdata.Points.Add(New Drawing.PointF(w, h))
            pdata.Points.Add(New Drawing.PointF(0, h))
            Return New Atalasoft.Annotate.Wpf.WpfPolygonAnnotation(pdata)
        End Function

        ''' <summary>
        ''' Nothing happens, and no dialog is shown, when the current set has no pages. Otherwise
        ''' each page from 1 to PageCount is converted and added, then printed centered, scaled to
        ''' fit and with zero margins, once the user confirms the dialog.
        ''' </summary>
        Public Sub PrintImages()
            Dim doc As Atalasoft.Imaging.WinControls.ImagePrintDocument = New Atalasoft.Imaging.WinControls.ImagePrintDocument
            Dim printDialog As System.Windows.Forms.PrintDialog = New System.Windows.Forms.PrintDialog

            If CurrentImageSet.PageCount > 0 Then

                Dim collection As Atalasoft.Imaging.ImageCollection = New Atalasoft.Imaging.ImageCollection

                For i = 1 To CurrentImageSet.PageCount
                    collection.Add(Atalasoft.Imaging.AtalaImage.FromBitmap(DirectCast(CurrentImageSet.GetImage(i), Bitmap)))
                Next

                doc.SetImagesFromImageCollection(collection)
                doc.Center = True
                doc.DefaultPageSettings.Margins.Top = 0
                doc.DefaultPageSettings.Margins.Bottom = 0
                doc.DefaultPageSettings.Margins.Left = 0
                doc.DefaultPageSettings.Margins.Right = 0
                doc.ScaleMode = Atalasoft.Imaging.WinControls.PrintScaleMode.Fit
                printDialog.Document = doc

                printDialog.AllowSelection = True
                printDialog.AllowSomePages = True
                ' Paper size follows the width-to-height ratio of the print document's image, in
                ' hundredths of an inch. An 8.5 x 14 page (0.607) gets Legal, an 11 x 17 page
                ' (0.647) gets ElevenSeventeen, and an 8.5 x 11 page (0.773) keeps the default
                ' size.
                If (doc.Image.Width / doc.Image.Height) < 0.62 Then
                    doc.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("Legal", 850, 1400)
                ElseIf (doc.Image.Width / doc.Image.Height) < 0.75 Then
                    doc.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("ElevenSeventeen", 1100, 1700)
                End If

                If printDialog.ShowDialog() = DialogResult.OK Then
                    doc.Print()
                End If
            End If
        End Sub

        ''' <summary>
        ''' Returns a 4 x 1 inch placeholder bitmap at the given dpi, for example 800 x 200 pixels
        ''' at 200 dpi. It has a light gray frame and diagonals, with the text centered by
        ''' subtracting half its measured size from the center point. The caller owns the bitmap.
        ''' </summary>
        Public Function GetStamp(dpi As Integer) As Drawing.Image
            Dim bmp As Bitmap = New Bitmap(4 * dpi, 1 * dpi)
            Dim text = "LABEL PLACEHOLDER"
            Dim font As Drawing.Font
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim pen As Pen = New Pen(New SolidBrush(Color.FromArgb(255, 230, 230, 230)), 10)
            g.DrawRectangle(pen, 5, 5, bmp.Width - 5, bmp.Height - 5)
            g.DrawLine(pen, 0, 0, bmp.Width, bmp.Height)
            g.DrawLine(pen, 0, bmp.Height, bmp.Width, 0)

            font = New Drawing.Font("Arial", 48, System.Drawing.FontStyle.Bold)

            Dim s = g.MeasureString(text, font)
            g.DrawString(text, font, Brushes.DarkGray, New PointF(bmp.Width / 2 - s.Width / 2, bmp.Height / 2 - s.Height / 2))
            pen.Dispose()
            g.Dispose()
            Return bmp
        End Function

        ''' <summary>
        ''' Only the current layer is changed. Selections on other layers remain.
        ''' </summary>
        Public Sub ClearAnnotationSelection()
            Dim layer As WpfLayerAnnotation = AnnotationViewer.Annotations.CurrentLayer

            If Not layer Is Nothing Then

                For Each ann In AnnotationViewer.Annotations.CurrentLayer.Items
                    ann.Selected = False
                Next
            End If
        End Sub

        ''' <summary>
        ''' Writes the image currently shown in the viewer as a TIFF, so only the displayed page is
        ''' saved.
        ''' </summary>
        Public Sub ExportImage(filename As String)
            Dim encoder As Atalasoft.Imaging.Codec.TiffEncoder = New Atalasoft.Imaging.Codec.TiffEncoder
            AnnotationViewer.ImageViewer.Save(filename, encoder, Nothing)
        End Sub

        ''' <summary>
        ''' Uses two cursors from embedded resources: one while hovering and one while dragging.
        ''' </summary>
        Private Sub ShowHandTool()
            Dim hand As Atalasoft.Imaging.Wpf.PanningMouseTool = New Atalasoft.Imaging.Wpf.PanningMouseTool
            Using mstream As IO.MemoryStream = New IO.MemoryStream(My.Resources.hand)
                hand.Cursor = New Windows.Input.Cursor(mstream)
            End Using

            Using mstream As IO.MemoryStream = New IO.MemoryStream(My.Resources.hand2)
                hand.GrabCursor = New Windows.Input.Cursor(mstream)
            End Using
            AnnotationViewer.ImageViewer.MouseTool = hand

        End Sub

        Private Sub ShowSelectorTool()
            Dim selector As Atalasoft.Imaging.Wpf.SelectionMouseTool = New Atalasoft.Imaging.Wpf.SelectionMouseTool
            AnnotationViewer.ImageViewer.MouseTool = selector
        End Sub

        ''' <summary>
        ''' Magnifies 2.5 times inside a 300 x 300 lens.
        ''' </summary>
        Private Sub ShowMagnifierTool()

            Dim magnifier As Atalasoft.Imaging.Wpf.MagnifierMouseTool = New Atalasoft.Imaging.Wpf.MagnifierMouseTool
            magnifier.Magnification = 2.5

            magnifier.RenderGeometry = New System.Windows.Media.RectangleGeometry(New System.Windows.Rect(0, 0, 300, 300))

            AnnotationViewer.ImageViewer.MouseTool = magnifier

        End Sub

        ''' <summary>
        ''' The value is stored first. A value other than Hand, Selector or Magnify is stored but
        ''' leaves the viewer's mouse tool unchanged.
        ''' </summary>
        Public Property EditorTool As DocImaging.EditorToolEnum Implements DocImaging.IeImageEditor.EditorTool
            Get
                Return _mouseTool
            End Get
            Set(value As DocImaging.EditorToolEnum)
                _mouseTool = value

                Select Case value
                    Case DocImaging.EditorToolEnum.Hand
                        ShowHandTool()
                    Case DocImaging.EditorToolEnum.Selector
                        ShowSelectorTool()
                    Case DocImaging.EditorToolEnum.Magnify
                        ShowMagnifierTool()
                End Select
            End Set
        End Property


#Region "Available Stamps"
        ''' <summary>
        ''' Returns the live list, so changes made by callers act on the editor's own list.
        ''' </summary>
        Public ReadOnly Property AvailableStamps As List(Of IStamp)
            Get
                Return _availableStamps
            End Get
        End Property

        ''' <summary>
        ''' Places the image 100 pixels from the top and 100 pixels in from the right edge of the
        ''' displayed page. On a 2550-wide page an 800-wide image lands at x=1650. A new layer is
        ''' added when no layer is current.
        ''' </summary>
        Public Sub AddStamp(img As Drawing.Image)
            Dim stamp = New Atalasoft.Annotate.Wpf.WpfEmbeddedImageAnnotation
            Dim annotationImage = New Atalasoft.Annotate.AnnotationImage(img)
            stamp.Image = annotationImage
            stamp.Location = New Windows.Point(AnnotationViewer.ImageViewer.Image.Width - (img.Width + 100), 100)
            stamp.Size = New Windows.Size(img.Width, img.Height)

            With AnnotationViewer
                If .Annotations.CurrentLayer Is Nothing Then
                    .Annotations.Layers.Add(New WpfLayerAnnotation)
                End If
                .Annotations.CurrentLayer.Items.Add(stamp)
            End With
        End Sub

#End Region

#Region "UI Events"

        Private Sub NextPage_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles NextPage.Click
            Me.LoadNextPage()
        End Sub
        Private Sub PreviousPage_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles PreviousPage.Click
            Me.LoadPrevPage()
        End Sub

        Private Sub Selector_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles Selector.Click
            EditorTool = DocImaging.EditorToolEnum.Selector
        End Sub

        Private Sub Magnify_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles Magnify.Click
            EditorTool = DocImaging.EditorToolEnum.Magnify
        End Sub

        Private Sub Print_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles Print.Click
            Me.PrintImages()
        End Sub

        Private Sub Hand_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles Hand.Click
            EditorTool = DocImaging.EditorToolEnum.Hand
        End Sub

        Private Sub ToggleGrid_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles ToggleGrid.Click
            ' Hides or shows only the margin lines. Stamps and other annotations are not affected.
            Me._baseOverlayLayer.IsVisible = Not Me._baseOverlayLayer.IsVisible
        End Sub

        ''' <summary>
        ''' Runs on a worker thread; loading is marked before the work is queued. If GoToPage
        ''' fails, Result stays Nothing and the completed handler shows nothing.
        ''' </summary>
        Private Sub _loader_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles _loader.DoWork
            ' Runs on the worker thread. GoToPage also moves the set's cursor, and ShowImage later
            ' reads that cursor to find the page number.
            Dim page = CType(e.Argument, Integer)

            If CurrentImageSet.GoToPage(page) Then
                e.Result = Atalasoft.Imaging.AtalaImage.FromBitmap(DirectCast(CurrentImageSet.GetCurrentImage(), Drawing.Bitmap))
            End If
        End Sub

        ''' <summary>
        ''' An image is shown, and the delete-page command's CanExecute refreshed, only when there
        ''' was no error and a result exists. _pageLoading is cleared in every case, so a waiting
        ''' page-removal handler always gets to continue.
        ''' </summary>
        Private Sub _loader_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles _loader.RunWorkerCompleted
            If e.Error Is Nothing AndAlso Not e.Result Is Nothing Then
                Me.ShowImage(CType(e.Result, Atalasoft.Imaging.AtalaImage))
                Dim doc = CType(DataContext, DocumentBinding)
                DirectCast(doc.DeletePageCommand, Microsoft.Practices.Prism.Commands.DelegateCommandBase).RaiseCanExecuteChanged()
            End If

            _pageLoading = False
        End Sub

        ''' <summary>
        ''' Clearing the layers removes the previous page's annotations together with the overlay,
        ''' so the overlay is added back and any exception from that add is discarded. The image
        ''' must be set before AddMargins, which reads its size and resolution. Saved annotations
        ''' are loaded only when the first image set is current.
        ''' </summary>
        Private Sub ShowImage(image As Atalasoft.Imaging.AtalaImage)

            If Not image Is Nothing Then
                Dim page = CurrentImageSet.CurrentPage
                Me.AnnotationViewer.Annotations.Layers.Clear()
                If Not (Me.AnnotationViewer.Annotations.Layers.Contains(_baseOverlayLayer)) Then
                    Try
                        Me.AnnotationViewer.Annotations.Layers.Add(_baseOverlayLayer)
                    Catch ex As Exception

                    End Try
                End If
                Me.SetPageDisplayText()
                Me.AnnotationViewer.ImageViewer.Image = image
                AddMargins()

                Dim documentBinding As DocumentBinding = DirectCast(DataContext, DocumentBinding)
                If _currentImageSetIndex = 0 Then

                    documentBinding.LoadAnnotations(AnnotationViewer.Annotations, page)

                End If

                'displaying DPI and possibly alerting user of odd images
                Dim b As Boolean = True
                ' b stays True only when the resolution is 300 x 300 or 200 x 200 and the size,
                ' rounded to 0.1 inch, is 8.5 x 11 or 8.5 x 14 in either orientation. 1700 x 2200
                ' at 200 dpi gives 8.5 x 11, which counts as standard. 2550 x 3300 at 200 dpi
                ' gives 12.8 x 16.5, which does not.
                Dim W As Double = Math.Round(image.Width / image.Resolution.X, 1)
                Dim H As Double = Math.Round(image.Height / image.Resolution.Y, 1)
                If ((image.Resolution.X = 300 And image.Resolution.Y = 300) _
                    Or (image.Resolution.X = 200 And image.Resolution.Y = 200)) = False _
                    Or ((W = 8.5 And (H = 11 Or H = 14)) Or (H = 8.5 And (W = 11 Or W = 14))) = False Then
                    b = False
                End If

                Dim text As DocImaging.DpiListing = New DocImaging.DpiListing

                text.DpiText = "DPI: " & image.Resolution.X & " x " & image.Resolution.Y

                ' Produces text such as Size: 8.5" x 11", rounded the same way as the check above.
                text.SizeText = String.Concat("Size: ", Math.Round(image.Width / image.Resolution.X, 1).ToString, """ x ", Math.Round(image.Height / image.Resolution.Y, 1).ToString, """")
                text.IsStandardDpi = b

                RaiseEvent DpiUpdated(text)

                RaiseEvent PageLoaded(page)

            End If
        End Sub

        Private Sub SetPageDisplayText()
            ' Uses the set's cursor and page count, for example "3 of 10". This also replaces any
            ' half-typed page number in the box.
            PageLabel.Text = CurrentImageSet.CurrentPage & " of " & CurrentImageSet.PageCount
        End Sub

        ''' <summary>
        ''' In design mode the handler stops before resource lookup and viewer setup. SetZoom needs
        ''' ViewList to already have a selected item. The stamp menu is rebuilt on every Loaded
        ''' event, using the current image's dpi.
        ''' </summary>
        Private Sub ImageEditor_Loaded(sender As Object, e As RoutedEventArgs) Handles Me.Loaded

            Me.Focusable = True

            If System.ComponentModel.DesignerProperties.GetIsInDesignMode(Me) Then
                Exit Sub
            End If

            ShowBlocker = Me.FindResource("ShowBlocker")
            HideBlocker = Me.FindResource("HideBlocker")

            Me.AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.CoverWidth
            SetZoom()

            If Not _loaded Then
                AddAnnotationLayers()
            Else
                LoadPage(CurrentImageSet.CurrentPage)
            End If
            Me.EditorTool = DocImaging.EditorToolEnum.Hand


            LoadStamps()
            Me.StampsButton.Focus()

            ' Turns on rotation for every annotation item in every layer present at this point.
            For Each layer In AnnotationViewer.Annotations.Layers
                For Each item In layer.Items
                    For Each lock As WpfAnnotationUI In layer.Items
                        lock.CanRotate = True
                    Next
                Next
            Next


            _loaded = True
        End Sub


        Private Sub ShowBlocker_Completed(sender As Object, e As EventArgs) Handles ShowBlocker.Completed

        End Sub

#End Region

#Region "Page Label"
        ''' <summary>
        ''' Selecting all on focus and on mouse up lets a typed number replace the current text.
        ''' </summary>
        Private Sub PageLabel_GotFocus(sender As Object, e As System.Windows.RoutedEventArgs) Handles PageLabel.GotFocus
            PageLabel.SelectAll()
        End Sub

        Private Sub PageLabel_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles PageLabel.KeyDown
            If e.Key = Windows.Input.Key.Enter Then
                ' Val reads the leading number and CInt rounds it. "7abc" gives 7 and "2.6" gives
                ' 3, while "abc" gives 0, which fails the range check and restores the label.
                Dim page As Integer = CInt(Val(PageLabel.Text))
                If page > 0 And page <= CurrentImageSet.PageCount Then

                    Me.LoadPage(page)
                Else
                    ' User entered invalid page #, just reset the label
                    Me.SetPageDisplayText()
                End If
            End If
        End Sub

        Private Sub PageLabel_LostFocus(sender As Object, e As System.Windows.RoutedEventArgs) Handles PageLabel.LostFocus
            ' User lost focus on label without changing value, just reset label
            Me.SetPageDisplayText()
        End Sub

        Private Sub PageLabel_MouseUp(sender As Object, e As MouseButtonEventArgs) Handles PageLabel.MouseUp
            PageLabel.SelectAll()
        End Sub
#End Region

#Region "View Options"
        ''' <summary>
        ''' Sets zoom from the selected view item. "Page Width" and "Full Page" use automatic zoom
        ''' modes. Any other text goes through Val, so "150%" gives 150 and a fixed zoom of 1.5.
        ''' </summary>
        Private Sub SetZoom()
            Dim value As String = CType(ViewList.SelectedItem, System.Windows.Controls.ComboBoxItem).Content.ToString

            Dim zoom As Integer
            Select Case value
                Case "Page Width"
                    Me.AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.CoverWidth
                Case "Full Page"
                    Me.AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.BestFit
                Case Else
                    zoom = Val(value)
                    Me.AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.None
                    Me.AnnotationViewer.ImageViewer.Zoom = zoom / 100
            End Select
        End Sub

        Private Sub ViewList_SelectionChanged(sender As Object, e As SelectionChangedEventArgs) Handles ViewList.SelectionChanged

            ' Uses the newly added item instead of SelectedItem, so at least one item must have
            ' been added in this change. The mapping is the same as in SetZoom.
            Dim item As System.Windows.Controls.ComboBoxItem = CType(e.AddedItems(0), System.Windows.Controls.ComboBoxItem)
            Dim value As String = item.Content.ToString

            Dim zoom As Integer
            Select Case value
                Case "Page Width"
                    Me.AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.CoverWidth
                Case "Full Page"
                    Me.AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.BestFit
                Case Else
                    zoom = Val(value)
                    Me.AnnotationViewer.ImageViewer.AutoZoom = Atalasoft.Imaging.Wpf.AutoZoomMode.None
                    Me.AnnotationViewer.ImageViewer.Zoom = zoom / 100
            End Select

        End Sub

#End Region

#Region "Stamp Menu"
        ''' <summary>
        ''' The dpi comes from the displayed image, or is 300 before any image is loaded. The
        ''' reference stamp is appended only for users with the reference-stamp right. Each preview
        ''' keeps its label in Tag for the click handler.
        ''' </summary>
        Private Sub LoadStamps()
            StampMenu.Items.Clear()

            Dim labels As List(Of LabelDefinition) = New List(Of LabelDefinition)

            Dim img = Me.AnnotationViewer.ImageViewer.Image
            Dim dpi As Integer
            If Not img Is Nothing Then
                dpi = img.Resolution.X
            Else
                dpi = 300
            End If

            Dim store = New StampStore()

            labels = store.GetUserLabels(CurrentUser.UserID)

            If CurrentUser.HasRights("erec_add_reference_stamp") Then
                If labels Is Nothing Then
                    labels = New List(Of LabelDefinition)
                End If
                labels.Add(UserAddRelated())
            Else
            End If

            For Each label In labels
                Dim p As ContentPresenter = GetStampPreview(label, dpi)
                AddHandler p.MouseUp, AddressOf _MenuItemClicked
                p.Tag = label
                StampMenu.Items.Add(p)
            Next

        End Sub

        ''' <summary>
        ''' Label sizes are in inches. A 4 x 1 label at 300 dpi becomes a 1200 x 300 bitmap, and the
        ''' resolution is set to match before the label renders at scale 1.
        ''' </summary>
        Private Function GetStampPreview(label As LabelDefinition, dpi As Integer) As UIElement
            Dim bitmap As Bitmap = New Bitmap(CInt(label.Width * dpi), CInt(label.Height * dpi))

            bitmap.SetResolution(dpi, dpi)

            Using g As Graphics = Graphics.FromImage(bitmap)
                If label.IsRelatingReference Then
                    label.RenderRelatedPreview(g, 1)
                Else
                    label.RenderToGraphics(g, 1)
                End If
            End Using

            Dim img As System.Windows.Controls.Image = New System.Windows.Controls.Image()
            ' The bitmap goes through a PNG in memory, so no native bitmap handle is made to leak.
            Using ms As New IO.MemoryStream
                bitmap.Save(ms, Drawing.Imaging.ImageFormat.Png)
                ms.Position = 0
                ' OnLoad reads the whole stream before the Using block closes it. Freezing the
                ' source afterwards makes it read-only.
                img.Source = System.Windows.Media.Imaging.BitmapFrame.Create(ms, System.Windows.Media.Imaging.BitmapCreateOptions.None, System.Windows.Media.Imaging.BitmapCacheOption.OnLoad)
            End Using
            bitmap.Dispose()
            img.MaxWidth = 200
            img.MaxHeight = 100

            img.Source.Freeze()

            Dim caption = New TextBlock
            caption.Text = label.DisplayName
            Dim panel = New StackPanel With {.Orientation = System.Windows.Controls.Orientation.Vertical}
            panel.Children.Add(caption)
            panel.Children.Add(img)

            Dim item As New ContentPresenter()
            item.Content = panel
            Return item
        End Function

        ''' <summary>
        ''' Builds the reference-stamp definition from the XML stored under a shared key.
        ''' </summary>
        Private Function UserAddRelated() As LabelDefinition
            Dim def = New LabelDefinition
            def.OpenXML(BrateNo.Common.Keys.eRecordingStamps.ReferenceStamp)
            Return def
        End Function

        Private Sub Stamps_Click(sender As Object, e As RoutedEventArgs) Handles StampsButton.Click

            ' Opens the button's context menu above the button.
            StampsButton.ContextMenu.Placement = Primitives.PlacementMode.Top
            StampsButton.ContextMenu.PlacementTarget = StampsButton
            StampsButton.ContextMenu.IsOpen = True
        End Sub

        ''' <summary>
        ''' Any primary item containing "&gt;[" means the label has fields to fill in and opens a
        ''' dialog. Labels without such markers are added to the current page at once. Earlier
        ''' selections are cleared first.
        ''' </summary>
        Private Sub _MenuItemClicked(sender As Object, e As MouseButtonEventArgs)
            Dim label = CType(CType(sender, ContentPresenter).Tag, LabelDefinition)
            Dim addTags As Boolean = False

            Me.ClearSelectedAnnotations()


            For Each item As LabelItem In label.PrimaryItems
                If item.Text.Contains(">[") Then
                    addTags = True
                    Exit For
                End If
            Next

            If addTags Then
                If label.IsRelatingReference Then

                    Dim document As DocumentBinding = DirectCast(DataContext, DocumentBinding)
                    Dim package = document.ParentPackageBinding
                    ' Only documents with a lower Index in the same package can be targets. The
                    ' first document in a package gets the warning instead.
                    Dim sourceDocuments = package.Documents.Where(Function(x) x.Index < document.Index).ToList()

                    If sourceDocuments.Count = 0 Then
                        System.Windows.MessageBox.Show("Reference stamps require a previous document to create a relation.  The current document does not have a qualifying target.", "Invalid Stamp", MessageBoxButton.OK, MessageBoxImage.Warning)
                        Exit Sub
                    End If

                    Dim tags = GetLabelTags(label)

                    ShowBlocker.Begin()
                    ' The combo box shows InstrumentAndIndex, yields Index as its value, and
                    ' starts on the first candidate.
                    UserReferenceDialog.DocumentSequenceComboBox.ItemsSource = sourceDocuments
                    UserReferenceDialog.DocumentSequenceComboBox.DisplayMemberPath = "InstrumentAndIndex"
                    UserReferenceDialog.DocumentSequenceComboBox.SelectedValuePath = "Index"
                    UserReferenceDialog.DocumentSequenceComboBox.SelectedIndex = 0

                    UserReferenceDialog.TagList = tags
                    UserReferenceDialog.Tag = label
                    UserReferenceDialog.Visibility = Windows.Visibility.Visible
                Else
                    Dim tags As List(Of TextStampTag) = GetLabelTags(label)

                    ShowBlocker.Begin()
                    Me.AnnDetailsDialog.Visibility = Windows.Visibility.Visible
                    Me.AnnDetailsDialog.TagList.ItemsSource = tags
                    Me.AnnDetailsDialog.Tag = label
                End If

            Else
                Me.AddLabelStamp(label)
            End If
        End Sub

        Private Sub ClearSelectedAnnotations()
            If Not AnnotationViewer.Annotations.CurrentLayer Is Nothing Then
                For Each a In AnnotationViewer.Annotations.CurrentLayer.Items
                    a.Selected = False
                Next
            End If
        End Sub

        ''' <summary>
        ''' The edited tag list itself becomes the stamp's Fields. Focus then moves back to the
        ''' viewer so key presses such as Delete reach this control.
        ''' </summary>
        Private Sub AddLabelWithTags() Handles AnnDetailsDialog.OKClicked
            Me.AnnDetailsDialog.Visibility = Windows.Visibility.Collapsed
            HideBlocker.Begin()
            Dim label = DirectCast(AnnDetailsDialog.Tag, LabelDefinition)
            Dim fields = DirectCast(AnnDetailsDialog.TagList.ItemsSource, List(Of TextStampTag))
            Dim stamp = New LabelStamp With {.LabelFilename = label.Filename, .Fields = fields}

            AddLabelStamp(stamp)
            Me.AnnotationViewer.Focusable = True
            Me.AnnotationViewer.Focus()
        End Sub


        Private Sub CancelAddLabel() Handles AnnDetailsDialog.CancelClicked
            Me.AnnDetailsDialog.Visibility = Windows.Visibility.Collapsed
            HideBlocker.Begin()

        End Sub

        ''' <summary>
        ''' Each match becomes a tag whose Tag is the raw match and whose Caption has the brackets
        ''' and feeinput: prefix removed and underscores turned into spaces. "&gt;[grantor_name]"
        ''' gives "grantor name", and "&gt;[feeinput:page.count]" gives "page.count". A repeated
        ''' marker produces repeated tags, and text that does not fit the pattern adds none.
        ''' </summary>
        Private Function GetLabelTags(label As LabelDefinition) As List(Of TextStampTag)
            Dim tags As List(Of TextStampTag) = New List(Of TextStampTag)()

            Dim options = RegexOptions.None
            Dim regex = New Regex("\>\[(feeinput:)*\w*\.*\w*\]", options)

            For Each item As LabelItem In label.PrimaryItems
                For Each match As Match In regex.Matches(item.Text)
                    tags.Add(New TextStampTag With
                    {
                        .Caption = match.Value.Replace(">[", String.Empty).Replace("]", String.Empty).Replace("_", " ").Replace("feeinput:", String.Empty),
                        .Tag = match.Value
                    })
                Next
            Next


            Return tags
        End Function

        ''' <summary>
        ''' Both overloads add to the page binding for the set's current page, so the stamp goes to
        ''' the page on screen.
        ''' </summary>
        Private Sub AddLabelStamp(stamp As LabelStamp)
            Dim doc = DirectCast(DataContext, DocumentBinding)
            Dim page = CurrentImageSet.CurrentPage
            Dim pageBinding = doc.PageBindings(page)
            Dim a = pageBinding.AddStamp(stamp)


        End Sub
        Private Sub AddLabelStamp(label As LabelDefinition)
            Dim doc = DirectCast(DataContext, DocumentBinding)
            Dim page = CurrentImageSet.CurrentPage
            Dim pageBinding = doc.PageBindings(page)
            pageBinding.AddLabelStamp(label)

        End Sub

        Public Sub ImageEditor_KeyDown(sender As Object, e As System.Windows.Input.KeyEventArgs) Handles Me.KeyDown
            HandleKeyDownEvent(e)
            Return
        End Sub

        ''' <summary>
        ''' Handled is set only when something was actually deleted. Otherwise the Delete key keeps
        ''' routing.
        ''' </summary>
        Public Sub HandleKeyDownEvent(e As System.Windows.Input.KeyEventArgs)
            Select Case e.Key
                Case Key.Delete
                    If DeleteSelectedAnnotation() Then
                        e.Handled = True
                    End If
            End Select

        End Sub

        ''' <summary>
        ''' Turns on rotation for the first selected annotation, then moves focus to the control.
        ''' </summary>
        Private Sub CreateFocus(sender As System.Object, e As System.EventArgs)
            If Me.AnnotationViewer.Annotations.SelectedAnnotations.Count > 0 Then
                Me.AnnotationViewer.Annotations.SelectedAnnotations(0).CanRotate = True
            End If
            Me.Focus()
        End Sub

        ''' <summary>
        ''' Only the first selected annotation is considered. Deletion needs the previous-stamp
        ''' delete right or a matching user name. An annotation whose Tag is a LabelStamp must also
        ''' allow deletion, while any other annotation can be removed. A refusal beeps and returns
        ''' False.
        ''' </summary>
        Public Function DeleteSelectedAnnotation() As Boolean

            If AnnotationViewer.Annotations.SelectedAnnotations.Count > 0 Then

                If CurrentUser.HasRights("eRecording_AllowPreviousStampDelete") OrElse AnnotationViewer.Annotations.SelectedAnnotations(0).UserName = CurrentUser.UserName Then
                    Dim stamp As LabelStamp = TryCast(AnnotationViewer.Annotations.SelectedAnnotations(0).GetValue(FrameworkElement.TagProperty), LabelStamp)

                    If stamp Is Nothing OrElse stamp.CanDelete Then
                        AnnotationViewer.Annotations.SelectedAnnotations(0).Remove()
                        Return True
                    Else
                        Beep()
                    End If
                Else
                    Beep()
                End If
            End If

            Return False

        End Function


#End Region

#Region "Page Buttons"
        Private Sub AddPage_Click(sender As Object, e As RoutedEventArgs) Handles AddPage.Click
            Dim imageSet As DocImaging.TiffImageList = CurrentImageSet
            Dim doc As DocumentBinding = DirectCast(DataContext, DocumentBinding)
            Dim pageNum As Integer = 1
            ' The "front" option inserts at page 1. Otherwise the page goes after the last one, so
            ' with 4 pages it becomes page 5. The document binding is updated before the image
            ' set, and then the new page is loaded and the fees are recalculated.
            If AppOptions.GetOption(Utilities.Keys.eRecording.BlankPageInFrontOrBack) = "front" Then
                pageNum = 1
            Else
                pageNum = imageSet.PageCount + 1
            End If

            doc.InsertNewPage(pageNum, True)

            imageSet.InsertPage(pageNum)
            RaiseEvent PageAdded()
            LoadPage(pageNum)

            doc.RecalculateFees()

        End Sub

#End Region

#Region "User Reference Dialog"
        Private Sub UserReferenceDialog_CancelClicked() Handles UserReferenceDialog.CancelClicked
            Me.UserReferenceDialog.Visibility = Windows.Visibility.Collapsed
            HideBlocker.Begin()

        End Sub


        ''' <summary>
        ''' The tag list must contain tags captioned "Stamp Type" and "Document Sequence", which
        ''' GetLabelTags produces from markers such as "&gt;[Stamp_Type]". First throws if either is
        ''' missing.
        ''' </summary>
        Private Sub UserReferenceDialog_OKClicked() Handles UserReferenceDialog.OKClicked
            Me.UserReferenceDialog.Visibility = Windows.Visibility.Collapsed
            HideBlocker.Begin()

            Dim label = DirectCast(UserReferenceDialog.Tag, LabelDefinition)

            Dim fields = UserReferenceDialog.TagList

            Dim stampTypeTag = fields.Where(Function(x) x.Caption = "Stamp Type").First()
            Dim docSequenceTag = fields.Where(Function(x) x.Caption = "Document Sequence").First()

            stampTypeTag.Value = CType(UserReferenceDialog.StampTypeComboBox.SelectedValue, String)
            ' The stamp text shows a one-based sequence. An Index of 2 is written as "3", while
            ' the related stamp below keeps the raw Index of 2.
            docSequenceTag.Value = CType(UserReferenceDialog.DocumentSequenceComboBox.SelectedValue + 1, String)



            Dim stamp = New LabelStamp With {.LabelFilename = label.Filename, .Fields = fields}

            Dim doc = DirectCast(DataContext, DocumentBinding)
            Dim page = CurrentImageSet.CurrentPage
            Dim pageBinding = doc.PageBindings(page)


            Dim relatedStamp As New RelatedStamp
            relatedStamp.StampType = CType(UserReferenceDialog.StampTypeComboBox.SelectedValue, String)
            relatedStamp.DocumentSequence = CType(UserReferenceDialog.DocumentSequenceComboBox.SelectedValue, Integer)
            relatedStamp.IsUserAdded = True
            relatedStamp.Height = 38
            relatedStamp.Width = 145

            stamp.LabelFilename = "<USER_RELATED>"
            stamp.Height = 38
            stamp.Width = 145
            pageBinding.AddRelatedStamp(relatedStamp)

            Me.AnnotationViewer.Focusable = True
            Me.AnnotationViewer.Focus()

        End Sub
#End Region


        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' Used by CurrentPage so that bindings to it refresh.
        ''' </summary>
        Private Sub NotifyPropertyChanged(info As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(info))
        End Sub

        Public Property DocumentsInPackage As Integer


    End Class

End Namespace
