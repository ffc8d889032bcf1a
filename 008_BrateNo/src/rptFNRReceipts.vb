Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.InitializationInfo
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo
''' <summary>
''' The receipt adjustments of a range (ReportsService.GetReceiptAdjustmentReportItems) in the
''' adjustments subreport, which reads ShowMemo and DoShading from this report, and below them the
''' totals by type of those that do not affect cash (SubreportAdjustmentsNotAffectingCash).
''' LoadData must run before the report is run; with no data source of its own the detail, which
''' holds the subreports, prints once. The page is landscape: the adjustments' columns take 9.875 inches.
''' </summary>
Public Class rptFNRReceipts
    Inherits GrapeCity.ActiveReports.SectionReport

    Public ShowMemo As Boolean
    Public DoShading As Boolean
    Public CriteriaString As String

    Private ReadOnly _countyName As New Label With {.Width = 10.0!, .Height = 0.25!}
    Private ReadOnly _criteria As New Label With {.Top = 0.5!, .Width = 10.0!}
    Private ReadOnly _adjustments As New SubReport With {.Width = 10.0!, .Height = 0.1!}
    Private ReadOnly _notAffectingCash As New SubReport With {.Top = 0.15!, .Left = 5.5!, .Width = 4.5!, .Height = 0.1!}

    Public Sub New()
        MyBase.New()
        PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        PageSettings.Margins.Left = 0.5!
        PageSettings.Margins.Right = 0.5!
        PrintWidth = 10.0!
        Dim header = Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.PageHeader, "PageHeader")
        header.Height = 0.9!
        header.Controls.AddRange(New ARControl() {_countyName, New Label With {.Top = 0.25!, .Width = 10.0!, .Text = "Receipt Adjustments"}, _criteria})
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
