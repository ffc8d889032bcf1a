' Holds one option key and value, scoped by department, user and workstation, with validity bounds
' and an optional modification time.
Namespace BrateNo.Common.Entities
Public Class OptionEntity
    Public Property OptionId As Integer
    Public Property DepartmentId As Integer
    Public Property UserId As Integer
    Public Property Workstation As String
    Public Property OptionKey As String
    Public Property OptionValue As String
    Public Property LastModifiedBy As String
    ''' <summary>
    ''' Nothing when no modification time is recorded.
    ''' </summary>
    Public Property LastModifiedAt As Nullable(Of DateTime)
    Public Property ValidFrom As DateTime
    Public Property ValidTo As DateTime
End Class
End Namespace
