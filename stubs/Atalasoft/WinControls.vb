' Stand-in for Atalasoft dotImage's WinForms controls (Atalasoft.Imaging.WinControls): the viewers are PictureBoxes
' that draw the AtalaImage at the zoom asked for, the thumbnail view is a ListView of page thumbnails, the
' rectangle selection is a rubber band dragged on a viewer, and ImagePrintDocument prints one image a page.
' The magnifier, colour profiles and antialias settings are kept as given (the display draws with GDI+ smoothing).
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace Atalasoft.Imaging.WinControls

    ' The values of these enums are those of the program's own copies (ImagingBypass), which its casts from numbers rely on.
    Public Enum AutoZoomMode
        None = 0
        BestFit = 1
        BestFitShrinkOnly = 2
        FitToWidth = 3
    End Enum

    Public Enum MouseToolType
        None = 0
        Selection = 1
        Pan = 2
    End Enum

    Public Enum AntialiasDisplayMode
        None = 0
        ScaleToGray = 1
        ReductionOnly = 2
        Full = 3
    End Enum

    Public Enum ThumbnailSelectionMode
        SingleSelect = 0
        MultiSelect = 1
    End Enum

    Public Enum ThumbViewAttribute
        None = 0
        DisplayName = 4
    End Enum

    Public Enum PrintScaleMode
        None = 0
        Fit = 1
    End Enum

    Public Structure Margin
        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Structure

    Public Class Magnifier
        Public Property BackColor As Color = Color.White
        Public Property BorderColor As Color = Color.Black
        Public Property Size As New Size(100, 100)
    End Class

    Public Class UndoManager
        ''' <summary>
        ''' Levels is only stored here, and nothing in the undo list reads it, so the list grows
        ''' without limit. In dotImage, the undo level count caps how many undo steps are kept.
        ''' </summary>
        Public Property Levels As Integer
    End Class

    ''' <summary>Shows an image at the zoom asked for; ImageRectangle is where it lies on the control.</summary>
    Public Class ImageViewer
        Inherits PictureBox

        Private _image As AtalaImage
        Private _autoZoom As AutoZoomMode = AutoZoomMode.BestFit
        Private _zoom As Double = 1
        Private _scroll As Point
        Private _dragFrom As Point?
        Private _scrollAtDrag As Point

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.Selectable, True)
        End Sub

        Public Shadows Property Image As AtalaImage
            Get
                Return _image
            End Get
            Set(value As AtalaImage)
                _image = value
                _scroll = Point.Empty
                OnImageChanged()
                Invalidate()
            End Set
        End Property

        Protected Overridable Sub OnImageChanged()
        End Sub

        Public Property AutoZoom As AutoZoomMode
            Get
                Return _autoZoom
            End Get
            Set(value As AutoZoomMode)
                _autoZoom = value
                Invalidate()
            End Set
        End Property

        Public Property Zoom As Double
            Get
                Return If(_autoZoom = AutoZoomMode.None OrElse _image Is Nothing, _zoom, Scale())
            End Get
            Set(value As Double)
                _zoom = If(value > 0, value, 1)
                Invalidate()
            End Set
        End Property

        Public Property ScrollPosition As Point
            Get
                Return _scroll
            End Get
            Set(value As Point)
                _scroll = value
                Invalidate()
            End Set
        End Property

        Public Property MouseTool As MouseToolType
        Public Property Centered As Boolean
        Public Property AntialiasDisplay As AntialiasDisplayMode
        Public Property SmoothingMode As SmoothingMode
        Public Property Selection As RectangleSelection
        Public ReadOnly Property Magnifier As New Magnifier
        Public Property DisplayProfile As Object
        Public Property OutputProfile As Object
        Public Property DefaultSecurity As Object
        Public Property ToolTip As ToolTip
        Public Property RotationSnapInterval As Single
        Public Property RotationSnapThreshold As Single

        Private Function Scale() As Double
            If _image Is Nothing Then Return 1
            Dim cw = Math.Max(1, ClientSize.Width), ch = Math.Max(1, ClientSize.Height)
            Select Case _autoZoom
                Case AutoZoomMode.BestFit : Return Math.Min(cw / _image.Width, ch / _image.Height)
                Case AutoZoomMode.BestFitShrinkOnly : Return Math.Min(1.0, Math.Min(cw / _image.Width, ch / _image.Height))
                Case AutoZoomMode.FitToWidth : Return cw / _image.Width
                Case Else : Return _zoom
            End Select
        End Function

        Public ReadOnly Property ImageRectangle As Rectangle
            Get
                If _image Is Nothing Then Return Rectangle.Empty
                Dim s = Scale()
                Dim w = CInt(_image.Width * s), h = CInt(_image.Height * s)
                Dim x = 0, y = 0
                If Centered OrElse _autoZoom = AutoZoomMode.BestFit OrElse _autoZoom = AutoZoomMode.BestFitShrinkOnly Then
                    x = Math.Max(0, (ClientSize.Width - w) \ 2)
                    y = Math.Max(0, (ClientSize.Height - h) \ 2)
                End If
                Return New Rectangle(x + _scroll.X, y + _scroll.Y, w, h)
            End Get
        End Property

        ''' <summary>Client point to image pixel.</summary>
        Public Function ControlToImage(p As Point) As PointF
            Dim r = ImageRectangle, s = Scale()
            Return New PointF(CSng((p.X - r.X) / s), CSng((p.Y - r.Y) / s))
        End Function

        Protected Overrides Sub OnPaint(pe As PaintEventArgs)
            pe.Graphics.Clear(BackColor)
            If _image Is Nothing Then Return
            Dim r = ImageRectangle
            pe.Graphics.InterpolationMode = If(AntialiasDisplay = AntialiasDisplayMode.None, InterpolationMode.NearestNeighbor, InterpolationMode.HighQualityBilinear)
            pe.Graphics.DrawImage(_image.Bitmap, r)
            Dim state = pe.Graphics.Save()
            pe.Graphics.TranslateTransform(r.X, r.Y)
            pe.Graphics.ScaleTransform(CSng(Scale()), CSng(Scale()))
            pe.Graphics.SmoothingMode = SmoothingMode
            DrawOverImage(pe.Graphics)
            If Selection IsNot Nothing AndAlso Selection.Active AndAlso Not Selection.Bounds.IsEmpty Then
                Using pen As New Pen(Selection.Pen.Color, CSng(1 / Scale()))
                    pen.DashStyle = DashStyle.Dash
                    pe.Graphics.DrawRectangle(pen, Selection.Bounds)
                End Using
            End If
            pe.Graphics.Restore(state)
            MyBase.OnPaint(pe)
        End Sub

        ''' <summary>Drawn in image pixels over the image (annotations).</summary>
        Protected Overridable Sub DrawOverImage(g As Graphics)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            _dragFrom = e.Location
            _scrollAtDrag = _scroll
            If MouseTool = MouseToolType.Selection AndAlso Selection IsNot Nothing AndAlso Selection.Active Then
                Dim p = ControlToImage(e.Location)
                Selection.SetBounds(New Rectangle(CInt(p.X), CInt(p.Y), 0, 0), False)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _dragFrom.HasValue AndAlso e.Button <> MouseButtons.None Then
                If MouseTool = MouseToolType.Pan Then
                    ScrollPosition = New Point(_scrollAtDrag.X + e.X - _dragFrom.Value.X, _scrollAtDrag.Y + e.Y - _dragFrom.Value.Y)
                ElseIf MouseTool = MouseToolType.Selection AndAlso Selection IsNot Nothing AndAlso Selection.Active Then
                    Selection.SetBounds(DragRectangle(e.Location), False)
                    Invalidate()
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If _dragFrom.HasValue AndAlso MouseTool = MouseToolType.Selection AndAlso Selection IsNot Nothing AndAlso Selection.Active Then
                Selection.SetBounds(DragRectangle(e.Location), True)
                Invalidate()
            End If
            _dragFrom = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>The rectangle (image pixels) from the drag's start to this point.</summary>
        Protected Function DragRectangle(p As Point) As Rectangle
            Dim a = ControlToImage(_dragFrom.Value), b = ControlToImage(p)
            Return Rectangle.FromLTRB(CInt(Math.Min(a.X, b.X)), CInt(Math.Min(a.Y, b.Y)), CInt(Math.Max(a.X, b.X)), CInt(Math.Max(a.Y, b.Y)))
        End Function

        Protected ReadOnly Property DragStart As Point?
            Get
                Return _dragFrom
            End Get
        End Property
    End Class

    ''' <summary>A viewer over a list of pages, with commands, open and save.</summary>
    Public Class WorkspaceViewer
        Inherits ImageViewer

        Public ReadOnly Property Images As New ImageCollection
        Public ReadOnly Property UndoManager As New UndoManager

        Public Sub New()
            AddHandler Images.Cleared, Sub() Image = Nothing
        End Sub

        Private _undos As UndoCollection
        Public ReadOnly Property Undos As UndoCollection
            Get
                If _undos Is Nothing Then _undos = New UndoCollection(Me)
                Return _undos
            End Get
        End Property

        ''' <summary>Shows another page in place of the shown one (in the page list too).</summary>
        Friend Sub ReplaceImage(image As AtalaImage)
            Dim i = Images.IndexOf(Me.Image)
            If i >= 0 Then Images(i) = image
            Me.Image = image
        End Sub

        Public Property UndoLevels As Integer
            Get
                Return UndoManager.Levels
            End Get
            Set(value As Integer)
                UndoManager.Levels = value
            End Set
        End Property

        ''' <summary>Opens one page of an image file; the file is not held open.</summary>
        Public Overridable Sub Open(fileName As String, frameIndex As Integer)
            Dim img As AtalaImage
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                img = New AtalaImage(AtalaImage.LoadFrame(fs, frameIndex))
            End Using
            Images.Clear()
            Images.Add(img)
            Image = img
        End Sub

        ''' <summary>Runs a command on the shown image and shows the result (the page before goes on the undo list).</summary>
        Public Sub ApplyCommand(command As ImageProcessing.ImageCommand)
            If Image Is Nothing Then Return
            ReplaceImage(command.Apply(Image).Image)
        End Sub

        ''' <summary>Saves every page in the list (or the shown image when the list is empty).</summary>
        Public Sub Save(fileName As String, encoder As Codec.ImageEncoder)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                Save(fs, encoder)
            End Using
        End Sub

        ''' <summary>Saves one page of the list to a file of its own.</summary>
        Public Sub Save(fileName As String, encoder As Codec.ImageEncoder, frameIndex As Integer)
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                encoder.Save(fs, If(Images.Count > frameIndex, Images(frameIndex), Image), Nothing)
            End Using
        End Sub

        Public Sub Save(stream As Stream, encoder As Codec.ImageEncoder)
            If Images.Count > 0 Then
                encoder.Save(stream, Images, Nothing)
            ElseIf Image IsNot Nothing Then
                encoder.Save(stream, Image, Nothing)
            End If
        End Sub
    End Class

    ''' <summary>Copies of the page taken before edits; Undo puts the last one back.</summary>
    Public Class UndoCollection
        Private ReadOnly _viewer As WorkspaceViewer
        Private ReadOnly _steps As New List(Of KeyValuePair(Of String, AtalaImage))

        Friend Sub New(viewer As WorkspaceViewer)
            _viewer = viewer
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _steps.Count
            End Get
        End Property

        Public Sub Add(description As String, storeImage As Boolean)
            _steps.Add(New KeyValuePair(Of String, AtalaImage)(description, If(storeImage AndAlso _viewer.Image IsNot Nothing, _viewer.Image.Clone(), Nothing)))
        End Sub

        Public Sub Undo()
            If _steps.Count = 0 Then Return
            Dim last = _steps(_steps.Count - 1)
            _steps.RemoveAt(_steps.Count - 1)
            If last.Value IsNot Nothing Then _viewer.ReplaceImage(last.Value)
        End Sub

        Public Sub Clear()
            _steps.Clear()
        End Sub
    End Class

    Public Class RubberbandEventArgs
        Inherits EventArgs
        Public Sub New(bounds As Rectangle)
            Me.Bounds = bounds
        End Sub
        Public ReadOnly Property Bounds As Rectangle
    End Class

    Public Class SelectionPen
        Public Property Color As Color = Color.Black
        Public Property CustomDashPattern As Integer()
        Public Property LineStyle As Drawing.LineStyle
    End Class

    ''' <summary>A rectangle dragged on its viewer (MouseTool Selection); Changing while dragged, Changed when let go.</summary>
    Public Class RectangleSelection
        Public Property Parent As ImageViewer
        Public Property Active As Boolean
        Public Property Bounds As Rectangle
        Public ReadOnly Property Pen As New SelectionPen
        Public Property ActiveButtons As MouseButtons = MouseButtons.Left
        Public Property Animated As Boolean
        Public Property AspectRatio As Single
        Public Property BackgroundColor As Color
        Public Property Inverted As Boolean
        Public Property Persist As Boolean
        ''' <summary>
        ''' These cursors are only stored here. A drag always starts a new rectangle, with no grips
        ''' to move or resize one already drawn. The dotImage selection shows these cursors over its
        ''' move and resize grips.
        ''' </summary>
        Public Property MoveCursor As Cursor
        Public Property SelectionNESWCursor As Cursor
        Public Property SelectionNSCursor As Cursor
        Public Property SelectionNWSECursor As Cursor
        Public Property SelectionWECursor As Cursor

        Public Event Changing As EventHandler(Of RubberbandEventArgs)
        Public Event Changed As EventHandler(Of RubberbandEventArgs)

        Friend Sub SetBounds(bounds As Rectangle, finished As Boolean)
            Me.Bounds = bounds
            If finished Then RaiseEvent Changed(Me, New RubberbandEventArgs(bounds)) Else RaiseEvent Changing(Me, New RubberbandEventArgs(bounds))
        End Sub

        Public Sub Cancel()
            Bounds = Rectangle.Empty
            Active = False
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    ''' <summary>One page thumbnail of a file.</summary>
    Public Class Thumbnail
        Inherits ListViewItem

        Public Sub New(filePath As String, frameIndex As Integer, caption As String)
            MyBase.New(caption)
            Me.FilePath = filePath
            Me.FrameIndex = frameIndex
        End Sub

        Public Property FilePath As String
        Public Property FrameIndex As Integer
    End Class

    Public Class ThumbnailCollection
        Implements IEnumerable(Of Thumbnail)

        Private ReadOnly _view As ThumbnailView
        Friend Sub New(view As ThumbnailView)
            _view = view
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _view.BaseItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Thumbnail
            Get
                Return DirectCast(_view.BaseItems(index), Thumbnail)
            End Get
        End Property

        Public Function Add(filePath As String, frameIndex As Integer, caption As String) As Thumbnail
            Dim t As New Thumbnail(filePath, frameIndex, caption)
            _view.AddThumbnail(t)
            Return t
        End Function

        Public Sub Remove(item As Thumbnail)
            If item IsNot Nothing Then _view.BaseItems.Remove(item)
        End Sub

        Public Sub Clear()
            _view.BaseItems.Clear()
            _view.LargeImageList.Images.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Thumbnail) Implements IEnumerable(Of Thumbnail).GetEnumerator
            Return _view.BaseItems.Cast(Of Thumbnail)().ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Thumbnails of image files in a ListView.</summary>
    Public Class ThumbnailView
        Inherits ListView

        Public Sub New()
            LargeImageList = New ImageList() With {.ColorDepth = ColorDepth.Depth24Bit, .ImageSize = New Size(100, 100)}
            View = View.LargeIcon
            HideSelection = False
        End Sub

        Friend ReadOnly Property BaseItems As ListViewItemCollection
            Get
                Return MyBase.Items
            End Get
        End Property

        Friend Function BaseSelected() As IEnumerable(Of ListViewItem)
            Return MyBase.SelectedItems.Cast(Of ListViewItem)()
        End Function

        Public Shadows ReadOnly Property Items As ThumbnailCollection
            Get
                Return New ThumbnailCollection(Me)
            End Get
        End Property

        Public Shadows ReadOnly Property SelectedItems As ThumbnailSelection
            Get
                Return New ThumbnailSelection(Me)
            End Get
        End Property

        Public Property ThumbnailSize As Size
            Get
                Return LargeImageList.ImageSize
            End Get
            Set(value As Size)
                LargeImageList.ImageSize = New Size(Math.Min(256, value.Width), Math.Min(256, value.Height))
            End Set
        End Property

        Public Property DragSelectionColor As Color
        Public Property HighlightBackgroundColor As Color
        Public Property HighlightTextColor As Color
        Public Property LoadErrorMessage As String
        Public Property Margins As Margin
        Public Property SelectionRectangleBackColor As Color
        Public Property SelectionRectangleDashStyle As DashStyle
        Public Property SelectionRectangleLineColor As Color
        Public Property ThumbnailBackground As Image
        Public Property ThumbnailOffset As Point
        Public Property CaptionLines As Integer

        Public Property SelectionMode As ThumbnailSelectionMode
            Get
                Return If(MultiSelect, ThumbnailSelectionMode.MultiSelect, ThumbnailSelectionMode.SingleSelect)
            End Get
            Set(value As ThumbnailSelectionMode)
                MultiSelect = value = ThumbnailSelectionMode.MultiSelect
            End Set
        End Property

        Private _sortBy As ThumbViewAttribute
        Public Property SortBy As ThumbViewAttribute
            Get
                Return _sortBy
            End Get
            Set(value As ThumbViewAttribute)
                _sortBy = value
                Sorting = If(value = ThumbViewAttribute.None, SortOrder.None, SortOrder.Ascending)
                If value <> ThumbViewAttribute.None Then Sort()
            End Set
        End Property

        Public Shadows Function GetItemAt(x As Integer, y As Integer) As Thumbnail
            Return TryCast(MyBase.GetItemAt(x, y), Thumbnail)
        End Function

        Friend Sub AddThumbnail(t As Thumbnail)
            Dim key = Guid.NewGuid().ToString()
            Try
                Using fs As New FileStream(t.FilePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Using page = AtalaImage.LoadFrame(fs, t.FrameIndex)
                        LargeImageList.Images.Add(key, Fit(page, LargeImageList.ImageSize))
                    End Using
                End Using
                t.ImageKey = key
            Catch ex As Exception
                If Not String.IsNullOrEmpty(LoadErrorMessage) Then t.Text = LoadErrorMessage
            End Try
            MyBase.Items.Add(t)
        End Sub

        Private Shared Function Fit(page As Bitmap, box As Size) As Bitmap
            Dim s = Math.Min(box.Width / page.Width, box.Height / page.Height)
            Dim w = Math.Max(1, CInt(page.Width * s)), h = Math.Max(1, CInt(page.Height * s))
            Dim thumb As New Bitmap(box.Width, box.Height)
            Using g = Graphics.FromImage(thumb)
                g.Clear(Color.White)
                g.InterpolationMode = InterpolationMode.HighQualityBilinear
                g.DrawImage(page, New Rectangle((box.Width - w) \ 2, (box.Height - h) \ 2, w, h))
            End Using
            Return thumb
        End Function
    End Class

    Public Class ThumbnailSelection
        Implements IEnumerable(Of Thumbnail)

        Private ReadOnly _view As ThumbnailView
        Friend Sub New(view As ThumbnailView)
            _view = view
        End Sub

        Private Function List() As List(Of Thumbnail)
            Return _view.BaseSelected().Cast(Of Thumbnail)().ToList()
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Thumbnail
            Get
                Return List()(index)
            End Get
        End Property

        Public Sub Clear()
            For Each t In List() : t.Selected = False : Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of Thumbnail) Implements IEnumerable(Of Thumbnail).GetEnumerator
            Return List().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Prints one image a page, fitted to the margins (or at its own size), centred if asked.</summary>
    Public Class ImagePrintDocument
        Inherits PrintDocument

        Private ReadOnly _pages As New List(Of AtalaImage)
        Private _next As Integer

        Public Property Image As AtalaImage
            Get
                Return If(_pages.Count > 0, _pages(0), Nothing)
            End Get
            Set(value As AtalaImage)
                _pages.Clear()
                If value IsNot Nothing Then _pages.Add(value)
            End Set
        End Property

        Public Property Center As Boolean
        Public Property ScaleMode As PrintScaleMode = PrintScaleMode.Fit

        Public Sub SetImagesFromImageCollection(images As ImageCollection)
            _pages.Clear()
            _pages.AddRange(images)
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            _next = 0
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If _next >= _pages.Count Then e.HasMorePages = False : Return
            Dim img = _pages(_next)
            Dim area = e.MarginBounds
            ' Hundredths of an inch, from the image's resolution.
            Dim w = img.Width / Math.Max(1, img.Resolution.X) * 100, h = img.Height / Math.Max(1, img.Resolution.Y) * 100
            If ScaleMode = PrintScaleMode.Fit Then
                Dim s = Math.Min(area.Width / w, area.Height / h)
                w *= s : h *= s
            End If
            Dim x = area.X + If(Center, (area.Width - w) / 2, 0), y = area.Y + If(Center, (area.Height - h) / 2, 0)
            e.Graphics.DrawImage(img.Bitmap, New RectangleF(CSng(x), CSng(y), CSng(w), CSng(h)))
            _next += 1
            e.HasMorePages = _next < _pages.Count
        End Sub
    End Class

End Namespace

Namespace Atalasoft.Imaging.Drawing
    Public Enum LineStyle
        Solid
        Dash
        Custom
    End Enum
End Namespace
