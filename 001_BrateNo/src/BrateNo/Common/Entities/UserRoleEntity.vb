' Links one user to one role; both IDs may be unset.
Namespace BrateNo.Common.Entities
Public Class UserRoleEntity
    Public Property UserRoleId As Integer
    Public Property UserId As Integer?
    Public Property RoleId As Integer?
End Class
End Namespace
