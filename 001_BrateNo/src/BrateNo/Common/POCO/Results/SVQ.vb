' Result types for certified copies: a download URL with its HTTP status, and an uploaded image
' path with its access token.
Imports System.Net

Namespace BrateNo.Common.POCO.Results

    Public Class GetECertifiedCopyDownloadURLResponse
        Public Property DownloadURL As String
        Public Property StatusCode As HttpStatusCode
    End Class

    Public Class UploadECertifyCopyImageResults
        Public Property DocumentS3ImagePath As String
        Public Property AccessToken As String
    End Class
End Namespace
