Namespace BrateNo.Common.Entities.iDocCounty
''' <summary>
''' A public-site user (Users) with the role that grants its keys.
''' </summary>
Public Class UserEntity
    Public Property UserId As Integer
    Public Property UserName As String
    Public Property Password As String
    Public Property FullName As String
    Public Property Company As String
    Public Property RoleId As Integer?
    Public Property Active As Boolean
End Class

''' <summary>
''' A public-site role (Roles).
''' </summary>
Public Class RoleEntity
    Public Property RoleId As Integer
    Public Property RoleName As String
    Public Property Description As String
End Class

''' <summary>
''' A security key held by a role (RoleKeys).
''' </summary>
Public Class RoleKeyEntity
    Public Property RoleKeyId As Integer
    Public Property RoleId As Integer?
    Public Property KeyId As String
End Class

''' <summary>
''' A public-site option, key and value (Options).
''' </summary>
Public Class OptionEntity
    Public Property OptionId As Integer
    Public Property OptionKey As String
    Public Property OptionValue As String
End Class
End Namespace
