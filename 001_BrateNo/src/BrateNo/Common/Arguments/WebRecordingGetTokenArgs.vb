' Carries client credentials, a base URL and a retry count as one argument object for getting a
' token.
Namespace BrateNo.Common.Arguments
Public Class WebRecordingGetTokenArgs
   Public Property ClientId As String
   Public Property SecretKey As String
   Public Property BaseURL As String
   Public Property TimesToRetryOnFail As Integer
End Class
End Namespace
