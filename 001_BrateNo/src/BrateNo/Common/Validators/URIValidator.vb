' Checks whether a string parses as an absolute URI whose scheme is http or https.
Namespace BrateNo.Common.Validators
    Public Module URIValidator
        Public Function IsValidHTTPOrHTTPSURI(ByVal url As String) As Boolean
            Dim result As Uri = Nothing
            Dim valid As Boolean = False

            If Uri.TryCreate(url, UriKind.Absolute, result) Then
                valid = result.Scheme = Uri.UriSchemeHttp OrElse result.Scheme = Uri.UriSchemeHttps
            End If

            Return valid
        End Function
    End Module
End Namespace
