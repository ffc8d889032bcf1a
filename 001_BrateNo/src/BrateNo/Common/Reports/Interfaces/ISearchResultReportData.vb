' Exposes DocumentResult entries as the data source together with one
' SearchResultsSubreportDataResults object, both read-write.
Imports BrateNo.Common.POCO.Results

Namespace BrateNo.Common.Reports.Interfaces

Public Interface ISearchResultReportData
    Property ReportDataSource As IEnumerable(Of DocumentResult)
    Property ReportData As SearchResultsSubreportDataResults
End Interface

End Namespace
