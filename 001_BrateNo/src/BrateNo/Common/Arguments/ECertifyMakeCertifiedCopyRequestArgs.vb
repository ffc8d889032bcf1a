' Wraps an InitiateECertificationArgs together with a separate base address, token and retry count
' for a certified-copy request.
Namespace BrateNo.Common.Arguments
  Public Class ECertifyMakeCertifiedCopyRequestArgs

    Public Property ECertifyInitiateECertificationArgs As InitiateECertificationArgs

    Public Property BaseAddress As String

    Public Property AccessToken As String

    ''' <summary>
    ''' Defaults to 5, set apart from the nested arguments' own retry default.
    ''' </summary>
    Public Property TimesToRetryOnFail As Integer = 5




  End Class
End Namespace
