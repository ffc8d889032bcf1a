Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.InitializationInfo
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo
''' <summary>
''' The receipt adjustments of a range (ReportsService.GetReceiptAdjustmentReportItems) in the
''' adjustments subreport, which reads ShowMemo and DoShading from this report, and below them the
''' totals by type of those that do not affect cash (SubreportAdjustmentsNotAffectingCash).
''' LoadData must run before the report is run; with no data source of its own the detail, which
''' holds the subreports, prints once.
''' </summary>
Public Class rptFNRReceipts
    Inherits GrapeCity.ActiveReports.SectionReport

    Public ShowMemo As Boolean
    Public DoShading As Boolean
    Public CriteriaString As String

    Private ReadOnly _countyName As New Label With {.Width = 7.5!, .Height = 0.25!}
    Private ReadOnly _criteria As New Label With {.Top = 0.5!, .Width = 7.5!}
    Private ReadOnly _adjustments As New SubReport With {.Width = 7.5!, .Height = 0.1!}
    Private ReadOnly _notAffectingCash As New SubReport With {.Top = 0.15!, .Left = 4.0!, .Width = 3.5!, .Height = 0.1!}

    Public Sub New()
        MyBase.New()
        Dim header = Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.PageHeader, "PageHeader")
        header.Height = 0.9!
        header.Controls.AddRange(New ARControl() {_countyName, New Label With {.Top = 0.25!, .Width = 7.5!, .Text = "Receipt Adjustments"}, _criteria})
        Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.Detail, "Detail").Controls.AddRange(New ARControl() {_adjustments, _notAffectingCash})
    End Sub

    Public Sub LoadData(ByVal criteria As AdjustmentReportCriteria)
        Dim service As New Services.ReportsService(SqlConnectionString)
        Dim adjustments = service.GetReceiptAdjustmentReportItems(criteria)
        _adjustments.Report = New Reports.SubreportAdjustments(New AdjustmentSubreportInitializationInfo With {.UseLongTimeFormat = AppOptions.GetOption("use_long_time_format") = "yes"}) With {.DataSource = adjustments}
        _notAffectingCash.Report = New Reports.SubreportAdjustmentsNotAffectingCash With {.DataSource = service.GetReceiptAdjustmentSummaryItems(adjustments.Select(Function(item) item.TransactionId).ToList(), False)}
        _countyName.Text = AppOptions.GetOption("county_name")
        _criteria.Text = CriteriaString
    End Sub
End Class
End Namespace
