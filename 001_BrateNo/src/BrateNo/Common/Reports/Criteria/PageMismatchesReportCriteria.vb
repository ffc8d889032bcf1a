' Gathers page mismatch report filters: document number and date ranges, exclusion switches,
' class, instrument group and book type ID lists, and an optional department.
Namespace BrateNo.Common.Reports.Criteria
Public Class PageMismatchesReportCriteria
    Public Property ExcludeDocsWithoutImage As Boolean
    Public Property ExcludeRestricted As Boolean
    Public Property DocumentNumberFrom As String
    Public Property DocumentNumberTo As String
    Public Property DateFrom As Date?
    Public Property DateTo As Date?
    ''' <summary>
    ''' These lists have no initializer, so they stay Nothing until assigned.
    ''' </summary>
    Public Property DocumentClassFilters As List(Of Integer)
    Public Property InstrumentGroupFilters As List(Of Integer)
    Public Property BookTypeFilters As List(Of Integer)
    Public Property DepartmentFilter As Integer?
End Class

End Namespace
