' Links one user to one department, with a flag marking the user's default department.
Namespace BrateNo.Common.Entities
Public Class UserDepartmentEntity
    Public Property UserDepartmentId As Integer
    Public Property UserId As Integer?
    Public Property DepartmentId As Integer?
    Public Property IsDefaultDepartment As Boolean?
End Class
End Namespace
