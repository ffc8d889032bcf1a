' Holds client credentials, base URL and retry count for requesting a web recording token.
Namespace AlbeTec.Arguments
Public Class WebRecordingGetTokenArgs
    Public Property ClientId As String
    Public Property SecretKey As String
    Public Property BaseURL As String
    Public Property TimesToRetryOnFail As Integer
End Class
End Namespace
