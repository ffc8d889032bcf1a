' Groups the arguments for requesting S3 presigned upload URLs: document and stamp request
' arguments, a base address, an access token and a retry count.
Imports Newtonsoft.Json

Namespace BrateNo.Common.Arguments
  Public Class ECertifyGetS3PresignedURLArgs
    Public Property GetDocumentPresignedURLArgs As ECertifyGetS3UploadURLDocuemntArgs
    Public Property GetStampPresignedURLArgs As ECertifyGetS3UploadURLArgs
    Public Property GetPresignedURLBaseAddress As String
    Public Property AccessToken As String
    Public Property TimesToRetryOnFail As Integer

  End Class

  Public Class ECertifyGetS3UploadURLArgs
    ''' <summary>
    ''' Json.NET writes CountyName under the key "County" and StateAbbreviation under "State", so
    ''' renaming the properties leaves the JSON unchanged.
    ''' </summary>
    <JsonProperty(PropertyName:="County")>
    Public Property CountyName As String

    <JsonProperty(PropertyName:="State")>
    Public Property StateAbbreviation As String

    Public Property ContentType As String
    ''' <summary>
    ''' Json.NET emits this property under the key "Extention" exactly as spelled in the attribute.
    ''' </summary>
    <JsonProperty(PropertyName:="Extention")>
    Public Property Extension As String

  End Class

End Namespace
