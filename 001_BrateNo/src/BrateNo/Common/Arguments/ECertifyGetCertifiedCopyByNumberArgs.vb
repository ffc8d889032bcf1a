' Holds the base address, access token and certified copy number for one certified-copy lookup,
' plus a retry count.
Namespace BrateNo.Common.Arguments
  Public Class ECertifyGetCertifiedCopyByNumberArgs

    Public Property BaseAddress As String

    Public Property AccessToken As String
    Public Property CertifiedCopyNumber As String

    ''' <summary>
    ''' Defaults to 5 unless a caller sets another value.
    ''' </summary>
    Public Property TimesToRetryOnFail As Integer = 5




  End Class
End Namespace
