' Data-only role record holding a numeric ID, a name and a description.
Namespace BrateNo.Common.Entities
Public Class RoleEntity
    Public Property RoleId As Integer
	Public Property RoleName As String
    Public Property Description As String

End Class
End Namespace
