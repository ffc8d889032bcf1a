' Declares a contract that pairs a sequence of report items with one report-data object.
Imports AlbeTec.Reports.POCO

Namespace AlbeTec.Reports.Interfaces
Public Interface IFeeAndReceptionReportData

    Property ReportDataSource As IEnumerable(Of FeeAndReceptionReportItem)
    Property ReportData As FeeAndReceptionReportData

End Interface
End Namespace
