Namespace BrateNo.Common.Validators
    Public Module URIValidator
        Private Property IsValid As Boolean

        ''' <summary>
        ''' Accepts only absolute http or https addresses. Null, relative and other-scheme input
        ''' returns False.
        ''' </summary>
        Public Function IsValidHTTPOrHTTPSURI(ByVal url As String) As Boolean
            Dim result As Uri = Nothing

            IsValid = False
            If Uri.TryCreate(url, UriKind.Absolute, result) Then
                IsValid = result.Scheme = Uri.UriSchemeHttp OrElse result.Scheme = Uri.UriSchemeHttps
            End If

            Return IsValid
        End Function
    End Module
End Namespace
