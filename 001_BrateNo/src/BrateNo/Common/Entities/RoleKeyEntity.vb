' Logic-free holder pairing an optional role id with a string key.
Namespace BrateNo.Common.Entities
Public Class RoleKeyEntity

    Public Property RoleKeyId As Integer
    Public Property RoleId As Integer?
    Public Property [KeyId] As String
End Class
End Namespace
