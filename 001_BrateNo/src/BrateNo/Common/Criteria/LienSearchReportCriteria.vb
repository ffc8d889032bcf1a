' Holds the filters for a lien search report: an optional date range, lists of file numbers, party
' names and instrument ids, and four flags.
Namespace BrateNo.Common.Criteria
Public Class LienSearchReportCriteria
    Public Property BeginDate As DateTime?
    Public Property EndDate As DateTime?
    ''' <summary>
    ''' Each filter list starts empty rather than Nothing, so callers can add to it at once.
    ''' </summary>
    Public Property FileNumberFilters As List(Of String) = New List(Of String)
    Public Property PartyNameFilters As List(Of String) = New List(Of String)
    Public Property InstrumentIDFilters As List(Of Integer) = New List(Of Integer)
    Public Property OnlyGrantors As Boolean
    Public Property OnlyGrantees As Boolean
    Public Property IncludeReleasedDocuments As Boolean
    Public Property CanViewProtectedFields As Boolean
End Class

End Namespace
