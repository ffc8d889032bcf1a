' Groups a user's ID and name with their roles, and Roles starts as an empty list.
Namespace AlbeTec.POCO
Partial Public Class UserWithRoles

    Public Property UserId As Integer
    Public Property Username As String
    Public Property Roles As List(Of UserRole) = New List(Of UserRole)
End Class
End Namespace
