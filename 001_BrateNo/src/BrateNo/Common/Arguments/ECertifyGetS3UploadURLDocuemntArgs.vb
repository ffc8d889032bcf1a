' Extends the S3 upload URL arguments with a system name and with year and month strings.
Imports Newtonsoft.Json.Linq

Namespace BrateNo.Common.Arguments

  Public Class ECertifyGetS3UploadURLDocuemntArgs
    Inherits ECertifyGetS3UploadURLArgs

    Public Property System As String

    ''' <summary>
    ''' When Newtonsoft serializes this class, these two properties are written as Year and Month,
    ''' not under their property names.
    ''' </summary>
    <Newtonsoft.Json.JsonProperty("Year")>
    Public Property CurrentYear As String
    <Newtonsoft.Json.JsonProperty("Month")>
    Public Property CurrentMonth As String


  End Class
End Namespace
