' Picks a WPF style for DocumentResult items by their Viewed flag, returning either ViewedStyle or
' NotViewedStyle.
Namespace BrateNo
Public Class ViewedRowStyle
    Inherits System.Windows.Controls.StyleSelector

    ''' <summary>
    ''' Both styles start as Nothing, so if one is never assigned, rows in that state get no
    ''' selected style.
    ''' </summary>
    Private _viewedStyle As System.Windows.Style
    Public Property ViewedStyle() As System.Windows.Style
        Get
            Return Me._viewedStyle
        End Get
        Set(ByVal value As System.Windows.Style)
            Me._viewedStyle = value
        End Set
    End Property

    Private _notViewedStyle As System.Windows.Style
    Public Property NotViewedStyle() As System.Windows.Style
        Get
            Return _notViewedStyle
        End Get
        Set(ByVal value As System.Windows.Style)
            _notViewedStyle = value
        End Set
    End Property


    Public Overrides Function SelectStyle(ByVal item As Object, ByVal container As System.Windows.DependencyObject) As System.Windows.Style
        Dim result As DocumentResult
        Dim res As Boolean
        ' The type test runs first, so the TryCast below cannot give Nothing before Viewed is
        ' read.
        res = TypeOf item Is DocumentResult
        If res Then
            result = TryCast(item, DocumentResult)
            res = result.Viewed
            If (res) Then

                Return ViewedStyle
            End If
            Return NotViewedStyle
        Else

            ' Items that are not DocumentResult, and Nothing itself, get no style, so the
            ' container keeps its default.
            Return Nothing
        End If
    End Function
End Class
End Namespace
