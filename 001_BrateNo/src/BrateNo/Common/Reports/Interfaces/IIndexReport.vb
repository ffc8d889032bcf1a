' Exposes a settable sequence of IndexReportItem entries together with one IndexReportData object.
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Common.Reports.Interfaces

Public Interface IIndexReport
    Property ReportDataSource As IEnumerable(Of IndexReportItem)
    Property ReportData As IndexReportData
End Interface

End Namespace
