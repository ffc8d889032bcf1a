' Plain property bag of credentials, base URL, token scope, retry count and token string, with no
' logic of its own.
Namespace BrateNo.Common.Arguments
Public Class VanguardGetTokenArgs
    Public Property ClientId As String
    Public Property SecretKey As String
    Public Property BaseURL As String
    Public Property AuthorizationTokenScope As String
    Public Property TimesToRetryOnFail As Integer
    Public Property AuthorizationToken As String
End Class
End Namespace
