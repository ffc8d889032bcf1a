' Plain data holder pairing a license key string with its module key and id.
Namespace BrateNo.Common.Entities
Public Class LicenseKeyEntity
    Public Property KeyId As Integer
    Public Property [Key] As String
    Public Property ModuleKey As String
End Class
End Namespace
