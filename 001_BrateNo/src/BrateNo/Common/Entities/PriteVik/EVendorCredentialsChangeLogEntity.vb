Namespace BrateNo.Common.Entities.PriteVik
''' <summary>
''' One change of a county's e-recording vendor credentials: which vendor and user name, the
''' stored password value, who changed it and when.
''' </summary>
Public Class EVendorCredentialsChangeLogEntity
    Public Property CredentialChangeLogId As Long
    Public Property CustomerId As Integer
    Public Property EncryptedPassword As String
    Public Property EVendorName As String
    Public Property ChangedByUser As String
    Public Property VendorCode As String
    Public Property VendorUsername As String
    Public Property DateStamp As Date
End Class
End Namespace
