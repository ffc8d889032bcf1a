' Empty code-behind that only loads its XAML-defined content.
Imports System.Windows.Controls

Namespace BrateNo
Partial Public Class WorkingAnimation
    Inherits UserControl

    Public Sub New()
        ' Required to initialize variables
        InitializeComponent()
    End Sub

End Class
End Namespace
