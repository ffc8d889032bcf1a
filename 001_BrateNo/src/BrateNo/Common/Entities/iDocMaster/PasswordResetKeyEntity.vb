' Plain data record linking a key string to an optional user id and optional expiry time.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class PasswordResetKeyEntity
    Public Property Id As Integer

    Public Property UserId As Integer?

    Public Property ResetKey As String

    Public Property Expires As DateTime?
End Class
End Namespace
