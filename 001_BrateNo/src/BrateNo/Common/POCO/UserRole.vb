' Holds a role's name alongside its integer role ID.
Namespace BrateNo.Common.POCO
Public Class UserRole
    Public Property RoleName As String
    Public Property RoleId As Integer
End Class
End Namespace
