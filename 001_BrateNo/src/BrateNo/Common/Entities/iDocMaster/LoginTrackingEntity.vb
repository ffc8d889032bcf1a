' Plain data record describing one login attempt: who tried and from where, whether the
' credentials and login succeeded, lock effects, and any later unlock.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class LoginTrackingEntity
    Public Property Id As Long

    ''' <summary>
    ''' Nullable, so a record can carry a username with no user id.
    ''' </summary>
    Public Property UserId As Integer?

    Public Property Username As String

    Public Property IpAddress As String

    Public Property CausedLock As Boolean

    Public Property ValidCredentials As Boolean

    Public Property WasLoggedIn As Boolean

    Public Property Timestamp As Date

    Public Property UnlockedByAdmin As Boolean

    ''' <summary>
    ''' Nullable, unlike Timestamp, so a record need not carry an unlock time.
    ''' </summary>
    Public Property UnlockTimestamp As Date?

    Public Property PasswordChangeLogId As Long?

    Public Property FailedDueToLock As Boolean

    Public Property UnlockedByUserName As String
End Class
End Namespace
