' Plain data holder for a role's name and integer ID.
Namespace AlbeTec.POCO
Partial Public Class UserRole

    Public Property RoleName As String
    Public Property RoleId As Integer

End Class
End Namespace
