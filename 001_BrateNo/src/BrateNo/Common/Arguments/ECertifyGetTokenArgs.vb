' Groups the inputs for fetching a token: an existing authorization token, a base URL, a scope and
' a retry count.
Namespace BrateNo.Common.Arguments
Public Class ECertifyGetTokenArgs

   Public Property AuthorizationToken As String
   Public Property BaseURL As String
   Public Property AuthorizationTokenScope As String
   Public Property TimesToRetryOnFail As Integer

End Class
End Namespace
