' Stand-in for Atalasoft dotAnnotate's WinForms annotations (Atalasoft.Annotate, Atalasoft.Annotate.UI): each
' annotation holds its data (place, size, rotation, fill, outline, text, image) and draws itself on a Graphics in
' image pixels; layers hold the items; the viewer's Annotations object loads, saves, creates and burns them.
' Wang annotation data (a binary format the framework has no reader for) loads as an empty layer.
Imports System.Drawing.Drawing2D
Imports Atalasoft.Annotate.UI

Namespace Atalasoft.Annotate

    Public Class AnnotationBrush
        Public Sub New()
            Me.New(Color.Black)
        End Sub
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
        Public Property Color As Color
    End Class

    Public Class AnnotationPen
        Public Sub New(color As Color)
            Me.New(color, 1)
        End Sub
        Public Sub New(color As Color, width As Single)
            Me.Color = color
            Me.Width = width
        End Sub
        Public Property Color As Color
        Public Property Width As Single
        Public Property Brush As AnnotationBrush
    End Class

    Public Class AnnotationImage
        Implements IDisposable
        Public Sub New(image As Image)
            Me.Image = image
        End Sub
        Public Sub New(image As Imaging.AtalaImage)
            Me.New(image.ToBitmap())
        End Sub
        Public Property Image As Image
        Public Sub Dispose() Implements IDisposable.Dispose
            If Image IsNot Nothing Then Image.Dispose()
            Image = Nothing
        End Sub
    End Class

    ' The values of these enums are those of the program's own copies (ImagingBypass).
    Public Enum AnnotationDataFormat
        Xmp = 0
        Wang = 1
        Xml = 2
    End Enum

    Public Enum AnnotateInteractMode
        None = 0
        View = 1
        Author = 3
    End Enum

    Public Enum DocumentRotation
        Rotate90 = 0
        Rotate180 = 1
        Rotate270 = 2
    End Enum

    Public Enum AnnotationConfinementMode
        None
        Inside
        KeepAllInImage
    End Enum

    Public Class AnnotationEventArgs
        Inherits EventArgs
        Public Sub New(annotation As AnnotationUI)
            Me.Annotation = annotation
        End Sub
        Public ReadOnly Property Annotation As AnnotationUI
    End Class

    ''' <summary>The layers of one viewer, which one new items go to, and how the mouse works on them.</summary>
    Public Class AnnotationController
        Private ReadOnly _viewer As AnnotateViewer
        Private _currentLayer As LayerAnnotation

        Friend Sub New(viewer As AnnotateViewer)
            _viewer = viewer
        End Sub

        Public ReadOnly Property Layers As New LayerCollection
        Public Property InteractMode As AnnotateInteractMode = AnnotateInteractMode.View
        Public Property ActiveAnnotation As AnnotationUI
        ''' <summary>
        ''' Both snap settings are only stored; items here can't be rotated with the mouse, so the
        ''' settings have no effect, unlike in dotAnnotate, where interactive rotation snaps to this
        ''' interval.
        ''' </summary>
        Public Property RotationSnapInterval As Single
        Public Property RotationSnapThreshold As Single
        ''' <summary>
        ''' Stored but never read, so a dragged or newly placed item can go past the image's edges,
        ''' whereas dotAnnotate uses this mode to keep items within the image.
        ''' </summary>
        Public Property AnnotationConfinement As AnnotationConfinementMode
        ''' <summary>An item started by CreateAnnotation, placed by the next drag on the viewer.</summary>
        Friend Property Pending As AnnotationUI
        Friend Property PendingLayer As Integer

        Public Property CurrentLayer As LayerAnnotation
            Get
                If _currentLayer IsNot Nothing AndAlso Not Layers.Contains(_currentLayer) Then _currentLayer = Nothing
                ' A viewer without layers starts one, so there is always a layer to annotate on.
                If _currentLayer Is Nothing AndAlso Layers.Count = 0 Then
                    _currentLayer = New LayerAnnotation
                    Layers.Add(_currentLayer)
                End If
                Return _currentLayer
            End Get
            Set(value As LayerAnnotation)
                _currentLayer = value
            End Set
        End Property

        Public ReadOnly Property CountAnnotations As Integer
            Get
                Return Layers.Sum(Function(l) l.Items.Count)
            End Get
        End Property

        ''' <summary>Replaces the layers with those in the data.</summary>
        Public Sub Load(data As Byte(), format As AnnotationDataFormat)
            Layers.Clear()
            For Each l In Formatters.XmpFormatter.Read(data, format)
                Layers.Add(l)
            Next
            If Layers.Count > 0 Then CurrentLayer = Layers(0)
            _viewer.Invalidate()
        End Sub

        ''' <summary>Puts the items in the data into the given layer.</summary>
        Public Sub Load(data As Byte(), layer As LayerAnnotation, format As AnnotationDataFormat)
            For Each l In Formatters.XmpFormatter.Read(data, format)
                For Each item In l.Items.ToList()
                    layer.Items.Add(item)
                Next
            Next
            _viewer.Invalidate()
        End Sub

        Public Function Save(formatter As Formatters.XmpFormatter) As Byte()
            Return formatter.Serialize(Layers)
        End Function

        ''' <summary>Starts an item that the user places by dragging on the viewer; it goes into the layer of that index.</summary>
        Public Sub CreateAnnotation(annotation As AnnotationUI, layerIndex As Integer)
            Pending = annotation
            PendingLayer = layerIndex
        End Sub

        Friend Sub Place(annotation As AnnotationUI, layerIndex As Integer)
            While Layers.Count <= layerIndex
                Layers.Add(New LayerAnnotation)
            End While
            annotation.CreationTime = Date.Now
            Layers(layerIndex).Items.Add(annotation)
            ActiveAnnotation = annotation
        End Sub

        ''' <summary>The topmost item under an image point.</summary>
        Friend Function HitTest(p As PointF) As AnnotationUI
            For li = Layers.Count - 1 To 0 Step -1
                If Not Layers(li).Visible Then Continue For
                For i = Layers(li).Items.Count - 1 To 0 Step -1
                    Dim item = Layers(li).Items(i)
                    If item.Visible AndAlso item.Bounds.Contains(p) Then Return item
                Next
            Next
            Return Nothing
        End Function
    End Class

    Public Class LayerCollection
        Inherits System.Collections.ObjectModel.Collection(Of LayerAnnotation)
    End Class

End Namespace

Namespace Atalasoft.Annotate.UI

    ''' <summary>The base of every annotation: where it is (image pixels), its turn and when it was made.</summary>
    Public Class AnnotationUI
        Public Property Location As PointF
        Public Property Size As SizeF
        Public Property Rotation As Single
        Public Property CreationTime As Date = Date.Now
        Public Property Visible As Boolean = True
        Public Property Name As String
        Friend Property Owner As LayerAnnotation

        Public ReadOnly Property Bounds As RectangleF
            Get
                Return New RectangleF(Location, Size)
            End Get
        End Property

        ''' <summary>Takes the item out of its layer.</summary>
        Public Sub Remove()
            If Owner IsNot Nothing Then Owner.Items.Remove(Me)
        End Sub

        ''' <summary>Draws the item, turned about its top-left corner.</summary>
        Friend Sub Draw(g As Graphics)
            If Not Visible Then Return
            Dim state = g.Save()
            If Rotation <> 0 Then g.TranslateTransform(Location.X, Location.Y) : g.RotateTransform(Rotation) : g.TranslateTransform(-Location.X, -Location.Y)
            DrawItem(g)
            g.Restore(state)
        End Sub

        Protected Overridable Sub DrawItem(g As Graphics)
        End Sub

        Friend Shared Sub FillAndOutline(g As Graphics, r As RectangleF, fill As AnnotationBrush, outline As AnnotationPen)
            If fill IsNot Nothing Then
                Using b As New SolidBrush(fill.Color)
                    g.FillRectangle(b, r)
                End Using
            End If
            If outline IsNot Nothing AndAlso outline.Width > 0 Then
                Using p As New Pen(outline.Color, outline.Width)
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
        End Sub
    End Class

    Public Class RectangleAnnotation
        Inherits AnnotationUI

        Public Property Fill As AnnotationBrush
        Public Property Outline As AnnotationPen

        Protected Overrides Sub DrawItem(g As Graphics)
            FillAndOutline(g, Bounds, Fill, Outline)
        End Sub
    End Class

    ''' <summary>A marked area; drawn only where it has a fill or outline.</summary>
    Public Class HotSpotAnnotation
        Inherits AnnotationUI

        Public Property Fill As AnnotationBrush
        Public Property Outline As AnnotationPen

        Protected Overrides Sub DrawItem(g As Graphics)
            FillAndOutline(g, Bounds, Fill, Outline)
        End Sub
    End Class

    Public Class TextAnnotation
        Inherits AnnotationUI

        Public Property Text As String = ""
        Public Property Font As Font = New Font("Arial", 12)
        Public Property FontBrush As AnnotationBrush = New AnnotationBrush(Color.Black)
        Public Property Fill As AnnotationBrush
        Public Property Outline As AnnotationPen
        ''' <summary>
        ''' Only stored; no in-place text editing is shown here, unlike in dotAnnotate.
        ''' </summary>
        Public Property EditMode As Boolean

        Protected Overrides Sub DrawItem(g As Graphics)
            FillAndOutline(g, Bounds, Fill, Outline)
            If Not String.IsNullOrEmpty(Text) Then
                Using b As New SolidBrush(If(FontBrush Is Nothing, Color.Black, FontBrush.Color))
                    g.DrawString(Text, Font, b, Bounds)
                End Using
            End If
        End Sub
    End Class

    Public Class EmbeddedImageAnnotation
        Inherits AnnotationUI

        Public Property Image As AnnotationImage
        Public Property Outline As AnnotationPen

        Protected Overrides Sub DrawItem(g As Graphics)
            If Image IsNot Nothing AndAlso Image.Image IsNot Nothing Then g.DrawImage(Image.Image, Bounds)
            FillAndOutline(g, Bounds, Nothing, Outline)
        End Sub
    End Class

    Public Class AnnotationCollection
        Inherits System.Collections.ObjectModel.Collection(Of AnnotationUI)

        Private ReadOnly _owner As LayerAnnotation
        Friend Sub New(owner As LayerAnnotation)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As AnnotationUI)
            If item.Owner IsNot Nothing AndAlso item.Owner IsNot _owner Then item.Owner.Items.Remove(item)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As AnnotationUI)
            item.Owner = _owner
            MyBase.SetItem(index, item)
        End Sub
    End Class

    Public Class LayerAnnotation
        Inherits AnnotationUI

        Public Sub New()
            _items = New AnnotationCollection(Me)
        End Sub

        Private ReadOnly _items As AnnotationCollection
        Public ReadOnly Property Items As AnnotationCollection
            Get
                Return _items
            End Get
        End Property

        Protected Overrides Sub DrawItem(g As Graphics)
            For Each item In Items.ToList()
                item.Draw(g)
            Next
        End Sub
    End Class

    ''' <summary>The image viewer with annotation layers drawn over the page; in Author mode items can be placed and moved with the mouse.</summary>
    Public Class AnnotateViewer
        Inherits Imaging.WinControls.WorkspaceViewer

        Public Sub New()
            _annotations = New AnnotationController(Me)
        End Sub

        Private ReadOnly _annotations As AnnotationController
        Private _moving As AnnotationUI
        Private _moveOffset As PointF

        Public ReadOnly Property Annotations As AnnotationController
            Get
                Return _annotations
            End Get
        End Property

        ''' <summary>
        ''' Stored but never read by this viewer.
        ''' </summary>
        Public Property MultipageAnnotateMode As Boolean

        Public Event AnnotationMoving As EventHandler(Of AnnotationEventArgs)
        Public Event AnnotationMoved As EventHandler(Of AnnotationEventArgs)
        ''' <summary>
        ''' This stub never raises AnnotationResized or AnnotationRotated, because it has no resize
        ''' or rotation grips. In dotAnnotate, dragging those grips raises these events.
        ''' </summary>
        Public Event AnnotationResized As EventHandler(Of AnnotationEventArgs)
        Public Event AnnotationRotated As EventHandler(Of AnnotationEventArgs)
        Public Event AnnotationCreated As EventHandler(Of AnnotationEventArgs)

        ''' <summary>Opens a page; with loadAnnotations, the XMP annotations stored in the file come with it.</summary>
        Public Overloads Sub Open(fileName As String, frameIndex As Integer, loadAnnotations As Boolean)
            Open(fileName, frameIndex)
            Annotations.Layers.Clear()
            If loadAnnotations Then
                Dim dirs = Imaging.Metadata.TiffStructure.ReadDirectories(File.ReadAllBytes(fileName))
                If frameIndex < dirs.Count Then
                    Dim xmp = dirs(frameIndex).FirstOrDefault(Function(t) t.ID = Imaging.Metadata.TiffTagID.Xmp)
                    If xmp IsNot Nothing Then Annotations.Load(DirectCast(xmp.Data, Byte()), AnnotationDataFormat.Xmp)
                End If
            End If
        End Sub

        ''' <summary>Draws the visible layers into the image and takes their items off.</summary>
        Public Sub Burn()
            If Image Is Nothing Then Return
            Dim layers = Annotations.Layers.Where(Function(l) l.Visible).ToList()
            Imaging.ImageProcessing.ImageCommand.DrawOn(Image, Sub(g)
                                                                   g.SmoothingMode = SmoothingMode.AntiAlias
                                                                   For Each l In layers : l.Draw(g) : Next
                                                               End Sub)
            For Each l In layers : l.Items.Clear() : Next
            Invalidate()
        End Sub

        ''' <summary>Turns the page and every item with it, clockwise.</summary>
        Public Sub RotateDocument(rotation As DocumentRotation)
            If Image Is Nothing Then Return
            Dim w = Image.Width, h = Image.Height
            Image.Bitmap.RotateFlip(If(rotation = DocumentRotation.Rotate90, RotateFlipType.Rotate90FlipNone, If(rotation = DocumentRotation.Rotate180, RotateFlipType.Rotate180FlipNone, RotateFlipType.Rotate270FlipNone)))
            For Each l In Annotations.Layers
                l.Size = Image.Size
                For Each item In l.Items
                    Dim r = item.Bounds
                    Select Case rotation
                        Case DocumentRotation.Rotate90 : item.Location = New PointF(h - r.Bottom, r.X) : item.Size = New SizeF(r.Height, r.Width)
                        Case DocumentRotation.Rotate180 : item.Location = New PointF(w - r.Right, h - r.Bottom)
                        Case DocumentRotation.Rotate270 : item.Location = New PointF(r.Y, w - r.Right) : item.Size = New SizeF(r.Height, r.Width)
                    End Select
                Next
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub DrawOverImage(g As Graphics)
            For Each l In Annotations.Layers.ToList()
                l.Draw(g)
            Next
            If Annotations.Pending IsNot Nothing AndAlso DragStart.HasValue Then Annotations.Pending.Draw(g)
        End Sub

        ''' <summary>
        ''' Author mode here can only select an item and drag it by its body, whereas dotAnnotate
        ''' also offers grips to resize and rotate the selected item.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If Annotations.InteractMode = AnnotateInteractMode.Author AndAlso Annotations.Pending Is Nothing AndAlso Image IsNot Nothing Then
                Dim p = ControlToImage(e.Location)
                _moving = Annotations.HitTest(p)
                Annotations.ActiveAnnotation = _moving
                If _moving IsNot Nothing Then _moveOffset = New PointF(p.X - _moving.Location.X, p.Y - _moving.Location.Y)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If e.Button <> MouseButtons.None AndAlso DragStart.HasValue Then
                If Annotations.Pending IsNot Nothing Then
                    Dim r = DragRectangle(e.Location)
                    Annotations.Pending.Location = r.Location : Annotations.Pending.Size = r.Size
                    Invalidate()
                ElseIf _moving IsNot Nothing Then
                    Dim p = ControlToImage(e.Location)
                    _moving.Location = New PointF(p.X - _moveOffset.X, p.Y - _moveOffset.Y)
                    RaiseEvent AnnotationMoving(Me, New AnnotationEventArgs(_moving))
                    Invalidate()
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            If Annotations.Pending IsNot Nothing AndAlso DragStart.HasValue Then
                Dim item = Annotations.Pending
                Dim r = DragRectangle(e.Location)
                item.Location = r.Location : item.Size = r.Size
                Annotations.Pending = Nothing
                Annotations.Place(item, Annotations.PendingLayer)
                RaiseEvent AnnotationCreated(Me, New AnnotationEventArgs(item))
                Invalidate()
            ElseIf _moving IsNot Nothing Then
                RaiseEvent AnnotationMoved(Me, New AnnotationEventArgs(_moving))
                _moving = Nothing
            End If
            MyBase.OnMouseUp(e)
        End Sub
    End Class

End Namespace
