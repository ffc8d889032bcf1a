' Holds return method options: an optional custom first item with its text, and a nullable source
' filter.
Namespace BrateNo.Common.Criteria
Public Class ReturnMethodCriteria
    Public Property AddCustomFirstItem As Boolean
    Public Property CustomFirstItemText As String
    Public Property SourceFilter As Integer?
End Class
End Namespace
