' User control whose code-behind only loads its XAML-defined content in the constructor.
Imports System.Windows.Controls

Namespace BrateNo
Partial Public Class TelerikPreloader
    Inherits UserControl

    Public Sub New()
        ' Required to initialize variables
        InitializeComponent()
    End Sub

End Class
End Namespace
