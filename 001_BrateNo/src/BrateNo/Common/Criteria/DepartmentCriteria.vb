' Holds department selection options in properties and one list field.
Namespace BrateNo.Common.Criteria
Public Class DepartmentCriteria
    Public Property AdditionalFirstItemText As String
    ''' <summary>
    ''' A public field, not a property; it starts as an empty list.
    ''' </summary>
    Public DepartmentIDFilters As New List(Of Integer)
    Public Property IncludeAdditionalItemFirst As Boolean
    Public Property UserId As Integer?
    Public Property OnlyIDocDepartments As Boolean
End Class
End Namespace
