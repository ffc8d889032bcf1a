' When the link is pressed, passes the address stored in ReadMoreLink's Tag to Process.Start, but
' only if it parses as an absolute http or https URI.
Imports System.Windows.Input

Namespace BrateNo

Public Class ArticleItem
    Private Sub OnClick(ByVal sender As Object, ByVal e As MouseButtonEventArgs) Handles ReadMoreLink.MouseDown

        Dim xProcess As New Process()
        Dim SiteURL As String = "http://www.google.com"
        SiteURL = Me.ReadMoreLink.Tag
        Dim articleUri As Uri = Nothing
        If Uri.TryCreate(SiteURL, UriKind.Absolute, articleUri) AndAlso _
            (articleUri.Scheme = Uri.UriSchemeHttp OrElse articleUri.Scheme = Uri.UriSchemeHttps) Then
            Process.Start(articleUri.AbsoluteUri)
        End If
    End Sub

End Class
End Namespace
