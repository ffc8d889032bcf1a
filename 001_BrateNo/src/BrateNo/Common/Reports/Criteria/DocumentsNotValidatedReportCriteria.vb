' Holds the filters for a report of documents not validated: optional document-number and date
' ranges, integer ID lists and an optional department.
Namespace BrateNo.Common.Reports.Criteria
    Public Class DocumentsNotValidatedReportCriteria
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
