' Pairs a user's ID and name with a role list that starts empty.
Namespace BrateNo.Common.POCO
Public Class UserWithRoles
    Public Property UserId As Integer
    Public Property Username As String
    Public Property Roles As New List(Of UserRole)
End Class
End Namespace
