' Stand-in for Atalasoft dotAnnotate's WPF annotation items (Atalasoft.Annotate.Wpf): the items hold their data
' as dependency objects (so callers can hang a Tag on them). WPF does not run here; nothing draws them.

Namespace Atalasoft.Annotate.Wpf

    Public Class WpfAnnotationUI
        Inherits System.Windows.FrameworkElement

        Public Property Location As System.Windows.Point
        Public Property Size As System.Windows.Size
        Public Property Rotation As Double
        Public Property CanResize As Boolean = True
        Public Property UserName As String
    End Class

    Public Class WpfEmbeddedImageAnnotation
        Inherits WpfAnnotationUI

        Public Property Image As AnnotationImage
    End Class

    Public Class WpfLayerAnnotation
        Inherits WpfAnnotationUI

        Public ReadOnly Property Items As New System.Collections.ObjectModel.Collection(Of WpfAnnotationUI)
    End Class

End Namespace
