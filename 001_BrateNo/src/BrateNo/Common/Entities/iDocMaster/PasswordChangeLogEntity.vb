' Plain data record tying a user id and a time to a password string, keyed by a Long id.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class PasswordChangeLogEntity
    Public Property Id As Long

    Public Property UserId As Integer

    Public Property Timestamp As Date

    Public Property NewPassword As String
End Class
End Namespace
