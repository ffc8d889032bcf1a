' Holds one email address recorded for a user, with an optional last-use time.
Namespace BrateNo.Common.Entities
Public Class UserEmailAddressEntity
    Public Property UserID As Integer
    Public Property EmailAddress As String
    Public Property LastUsedDateTime As Date?
End Class
End Namespace
