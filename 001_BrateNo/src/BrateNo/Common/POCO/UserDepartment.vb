' Links a user to a department, with its name, default flag and print-tracking setting.
Namespace BrateNo.Common.POCO
Public Class UserDepartment

    Public Property UserId As Integer
    Public Property TrackPrinting As Boolean
    Public Property DepartmentId As Integer
    Public Property DepartmentName As String
    Public Property IsDefault As Boolean

End Class
End Namespace
