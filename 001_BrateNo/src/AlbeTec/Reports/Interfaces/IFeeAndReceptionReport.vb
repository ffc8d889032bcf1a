' Defines a report contract with settable properties for its sequence of items and its report
' data.
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Common.Reports.Interfaces

    Public Interface IFeeAndReceptionReport

        Property ReportDataSource As IEnumerable(Of FeeAndReceptionReportItem)

        Property ReportData As FeeAndReceptionReportData

    End Interface

End Namespace
