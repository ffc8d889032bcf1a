' Carries the content type, local file path, upload URL and retry count for posting a file to S3.
Namespace BrateNo.Common.Arguments
    Public Class AWSPostFileToS3Args
        Public Property ContentType As String
        Public Property PathToFile As String
        Public Property UploadURL As String
        Public Property TimesToRetryOnFail As Integer
    End Class
End Namespace
