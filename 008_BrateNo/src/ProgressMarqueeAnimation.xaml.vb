' User control that starts its XAML-defined "EllipseStoryboard" animation as soon as it is
' constructed.
Imports System.Windows.Controls
Imports System.Windows.Media.Animation

Namespace BrateNo
''' <summary>
'''     Interaction logic for ProgressMarqueeAnimation.xaml
''' </summary>
Public Class ProgressMarqueeAnimation
    Inherits UserControl
    Public Sub New()
        InitializeComponent()
        ' Must follow InitializeComponent so the XAML resources exist; FindResource throws if the
        ' key is absent.
        Dim ellipseStoryboard As Storyboard = CType(Me.FindResource("EllipseStoryboard"), Storyboard)
        ellipseStoryboard.Begin(Me)
    End Sub

End Class
End Namespace
