' Stand-in for Atalasoft dotAnnotate's WPF annotations (Atalasoft.Annotate.Wpf): the items hold their data as
' dependency objects (so callers can hang a Tag on them), layers hold the items, the controller holds the layers
' and the selection, and the annotation viewer holds the controller and its image viewer. WPF does not run here;
' nothing draws them.
Imports System.Collections.ObjectModel

Namespace Atalasoft.Annotate

    ''' <summary>A line's pen and two ends (image pixels).</summary>
    Public Class LineData
        Public Sub New(outline As AnnotationPen, startPoint As System.Drawing.PointF, endPoint As System.Drawing.PointF)
            Me.Outline = outline
            Me.StartPoint = startPoint
            Me.EndPoint = endPoint
        End Sub
        Public Property Outline As AnnotationPen
        Public Property StartPoint As System.Drawing.PointF
        Public Property EndPoint As System.Drawing.PointF
    End Class

    Public Class PolygonData
        Public ReadOnly Property Points As New List(Of System.Drawing.PointF)
    End Class

    ''' <summary>Set on an item that the user may not change.</summary>
    Public Class AnnotationLock
    End Class

End Namespace

Namespace Atalasoft.Annotate.Wpf

    Public Class WpfAnnotationUI
        Inherits System.Windows.DependencyObject

        Public Property Location As System.Windows.Point
        Public Property Size As System.Windows.Size
        Public Property Rotation As Double
        Public Property CanMove As Boolean = True
        Public Property CanResize As Boolean = True
        Public Property CanRotate As Boolean = True
        Public Property CanSelect As Boolean = True
        Public Property Security As AnnotationLock
        Public Property UserName As String
        Public Property Name As String
        Public Property IsVisible As Boolean = True
        Friend Property Owner As WpfLayerAnnotation

        ' Only a selectable item is selected.
        Private _selected As Boolean
        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                _selected = value AndAlso CanSelect
            End Set
        End Property

        ''' <summary>Takes the item out of its layer.</summary>
        Public Sub Remove()
            If Owner IsNot Nothing Then Owner.Items.Remove(Me)
        End Sub
    End Class

    Public Class WpfEmbeddedImageAnnotation
        Inherits WpfAnnotationUI

        Public Property Image As AnnotationImage
    End Class

    Public Class WpfLineAnnotation
        Inherits WpfAnnotationUI

        Public Sub New(data As LineData)
            Me.Data = data
        End Sub
        Public ReadOnly Property Data As LineData
    End Class

    Public Class WpfPolygonAnnotation
        Inherits WpfAnnotationUI

        Public Sub New(data As PolygonData)
            Me.Data = data
        End Sub
        Public ReadOnly Property Data As PolygonData
    End Class

    Public Class WpfAnnotationCollection
        Inherits Collection(Of WpfAnnotationUI)

        Private ReadOnly _owner As WpfLayerAnnotation
        Friend Sub New(owner As WpfLayerAnnotation)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As WpfAnnotationUI)
            If item.Owner IsNot Nothing AndAlso item.Owner IsNot _owner Then item.Owner.Items.Remove(item)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
        End Sub
    End Class

    Public Class WpfLayerAnnotation
        Inherits WpfAnnotationUI

        Public Sub New()
            Items = New WpfAnnotationCollection(Me)
        End Sub

        Public ReadOnly Property Items As WpfAnnotationCollection
    End Class

    ''' <summary>The layers of one viewer (new items go to the current one, the first added unless set) and the items selected in them.</summary>
    Public Class WpfAnnotationController
        Public ReadOnly Property Layers As New ObservableCollection(Of WpfLayerAnnotation)
        Public Property RotationSnapInterval As Double
        Public Property RotationSnapThreshold As Double
        Public Property AnnotationConfinement As AnnotationConfinementMode

        Private _currentLayer As WpfLayerAnnotation
        Public Property CurrentLayer As WpfLayerAnnotation
            Get
                If _currentLayer Is Nothing OrElse Not Layers.Contains(_currentLayer) Then Return Layers.FirstOrDefault()
                Return _currentLayer
            End Get
            Set(value As WpfLayerAnnotation)
                _currentLayer = value
            End Set
        End Property

        Public ReadOnly Property SelectedAnnotations As IList(Of WpfAnnotationUI)
            Get
                Return Layers.SelectMany(Function(l) l.Items).Where(Function(i) i.Selected).ToList()
            End Get
        End Property
    End Class

    ''' <summary>The image viewer with the annotation layers over it.</summary>
    Public Class AtalaAnnotationViewer
        Inherits System.Windows.Controls.ContentControl

        Public Sub New()
            Content = ImageViewer
        End Sub

        Public ReadOnly Property ImageViewer As New Atalasoft.Imaging.Wpf.AtalaImageViewer
        Public ReadOnly Property Annotations As New WpfAnnotationController
    End Class

End Namespace

Namespace Atalasoft.Imaging.Wpf

    Public Enum AutoZoomMode
        None
        BestFit
        BestFitShrinkOnly
        FitToWidth
        FitToHeight
        CoverWidth
    End Enum

    Public Class MouseTool
        Public Property Cursor As System.Windows.Input.Cursor
    End Class

    Public Class PanningMouseTool
        Inherits MouseTool
        Public Property GrabCursor As System.Windows.Input.Cursor
    End Class

    Public Class SelectionMouseTool
        Inherits MouseTool
    End Class

    Public Class MagnifierMouseTool
        Inherits MouseTool
        Public Property Magnification As Double = 2
        Public Property RenderGeometry As System.Windows.Media.Geometry
    End Class

    ''' <summary>Holds the page shown, its zoom and the mouse tool; saves the page through an encoder.</summary>
    Public Class AtalaImageViewer
        Inherits System.Windows.Controls.Control

        Public Property Image As AtalaImage
        Public Property AutoZoom As AutoZoomMode = AutoZoomMode.BestFit
        Public Property Zoom As Double = 1
        Public Property MouseTool As MouseTool

        Public Sub Save(fileName As String, encoder As Codec.ImageEncoder, progress As ProgressEventHandler)
            Image.Save(fileName, encoder, progress)
        End Sub
    End Class

End Namespace
