' Declares ArticleItem as a UserControl whose constructor loads its XAML layout.
Namespace BrateNo
Partial Public Class ArticleItem
    Inherits System.Windows.Controls.UserControl

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
End Namespace
