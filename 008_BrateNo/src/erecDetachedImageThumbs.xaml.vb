' A WPF control that keeps its active and total page numbers in plain, non-dependency properties.
Imports System.Windows.Controls
Imports System.Windows

Namespace BrateNo
Partial Public Class erecDetachedImageThumbs
    Inherits UserControl

    Public Property ActivePage As Integer

    Public Property TotalPages As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class

Public Class DetatchedImageShell

End Class
End Namespace
