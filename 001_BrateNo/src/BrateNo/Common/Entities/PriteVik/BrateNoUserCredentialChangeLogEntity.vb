' Records one credential change for a customer: the encrypted password text and its date stamp.
Namespace BrateNo.Common.Entities.PriteVik
Public Class BrateNoUserCredentialChangeLogEntity
    Public Property CredentialChangeLogId As Long
    Public Property CustomerId As Integer
    Public Property EncryptedPassword As String
    Public Property DateStamp As Date
End Class
End Namespace
