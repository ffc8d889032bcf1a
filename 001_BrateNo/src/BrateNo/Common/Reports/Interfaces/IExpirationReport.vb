' Pairs a settable sequence of ExpirationReportItem entries with one ExpirationReportData object
' that implementers expose together.
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Common.Reports.Interfaces

Public Interface IExpirationReport
    Property ReportDataSource As IEnumerable(Of ExpirationReportItem)
    Property ReportData As ExpirationReportData
End Interface

End Namespace
