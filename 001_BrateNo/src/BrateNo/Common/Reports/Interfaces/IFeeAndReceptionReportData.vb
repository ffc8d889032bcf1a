' Requires implementers to expose fee and reception report items alongside a single
' FeeAndReceptionReportData object, both read-write.
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Common.Reports.Interfaces

Public Interface IFeeAndReceptionReportData
    Property ReportDataSource As IEnumerable(Of FeeAndReceptionReportItem)
    Property ReportData As FeeAndReceptionReportData
End Interface

End Namespace
