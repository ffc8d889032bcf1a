' WPF style selector that returns ViewedStyle or NotViewedStyle for a DocumentResult row, chosen
' by its Viewed flag. Both styles are plain settable properties, and if the chosen one was never
' assigned, Nothing is returned.
Imports System.Windows

Namespace BrateNo.Common.DocSearch
Public Class ViewedRowStyle : Inherits Controls.StyleSelector
    Private _viewedStyle As Style
    Public Property ViewedStyle() As Style
        Get
            Return _viewedStyle
        End Get
        Set(value As Style)
            _viewedStyle = value
        End Set
    End Property

    Private _notViewedStyle As Style
    Public Property NotViewedStyle() As Style
        Get
            Return _notViewedStyle
        End Get
        Set(value As Style)
            _notViewedStyle = value
        End Set
    End Property

    Public Overrides Function SelectStyle(item As Object, container As DependencyObject) As Style
        ' The TypeOf check means the TryCast below cannot yield Nothing, so reading
        ' documentView.Viewed is safe from a null reference.
        If TypeOf item Is POCO.Results.DocumentResult Then
            Dim documentView = TryCast(item, POCO.Results.DocumentResult)
            If documentView.Viewed Then
                Return ViewedStyle
            Else
                Return NotViewedStyle
            End If
        End If
        ' Any other item type gets Nothing.
        Return Nothing
    End Function

End Class
End Namespace
