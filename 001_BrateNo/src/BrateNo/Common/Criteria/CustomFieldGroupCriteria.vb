Namespace BrateNo.Common.Criteria
''' <summary>
''' Narrows the custom field groups to those of the instruments the document search is limited to;
''' 0 and an empty list mean no limit.
''' </summary>
Public Class CustomFieldGroupCriteria
    Public Property DepartmentFilters As New List(Of Integer)
    Public Property InstrumentId As Integer
    Public Property InstrumentGroupId As Integer
    Public Property BookTypeId As Integer
End Class
End Namespace
