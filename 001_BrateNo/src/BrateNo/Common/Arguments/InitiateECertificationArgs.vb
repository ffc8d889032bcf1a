' Carries the address, token and retry count for starting an e-certification, plus the document,
' Vitals customer and order request ids.
Namespace BrateNo.Common.Arguments
  Public Class InitiateECertificationArgs
    Public Property BaseAddress As String

    Public Property AccessToken As String

    Public Property TimesToRetryOnFail As Integer = 5
    ''' <summary>
    ''' These ids are plain Integers rather than nullable ones, so any id left unset reads as 0.
    ''' </summary>
    Public Property DocumentId As Integer
    Public Property VitalsCustomerId As Integer
    Public Property VitalsOrderRequestId As Integer

  End Class
End Namespace
