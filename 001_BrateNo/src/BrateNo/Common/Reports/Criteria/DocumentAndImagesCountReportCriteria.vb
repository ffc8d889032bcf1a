' Holds the filters for a document and image count report: optional document-number and date
' ranges, integer ID lists, an optional department, and flags for grouping and exclusions.
Namespace BrateNo.Common.Reports.Criteria
    Public Class DocumentAndImagesCountReportCriteria
        Public Property GroupByYear As Boolean
        Public Property ExcludeDocsWithoutImage As Boolean
        Public Property ExcludeRestricted As Boolean
        Public Property DocumentNumberFrom As String
        Public Property DocumentNumberTo As String
        Public Property DateFrom As DateTime?
        Public Property DateTo As DateTime?
        Public Property DocumentClassFilters As List(Of Integer)
        Public Property InstrumentGroupFilters As List(Of Integer)
        Public Property BookTypeFilters As List(Of Integer)
        Public Property DepartmentFilter As Integer?
    End Class
End Namespace
