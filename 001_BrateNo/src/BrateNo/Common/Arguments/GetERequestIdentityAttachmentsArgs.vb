' Holds the address, token, order number and tenant for fetching an order's identity attachments,
' with a retry count that defaults to 5.
Namespace BrateNo.Common.Arguments
  Public Class GetERequestIdentityAttachmentsArgs
    Public Property BaseAddress As String

    Public Property AccessToken As String

    Public Property TimesToRetryOnFail As Integer = 5

    Public Property OrderNumber As String

    Public Property Tenant As String

  End Class
End Namespace
