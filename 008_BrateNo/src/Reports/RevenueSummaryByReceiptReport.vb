Imports BrateNo.Common.Reports.POCO
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo.Reports
''' <summary>
''' The revenue summary by receipt: each receipt of ReportData (RevenueSummaryReportBuilder fills it,
''' ordered by receipt number) with its total for each account group, the receipt's total below
''' them and the grand total at the end.
''' </summary>
Public Class RevenueSummaryByReceiptReport
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Read only once, in ReportStart, into the header's criteria label, so it must be set before
    ''' the report runs.
    ''' </summary>
    Public Property CriteriaString As String
    ''' <summary>
    ''' Must be set before the report runs: ReportStart groups these items into the report's rows.
    ''' Its ordering decides how the receipt groups break.
    ''' </summary>
    Public Property ReportData As List(Of RevenueSummaryReportItem)

    Private ReadOnly _countyName As New Label With {.Left = 0, .Top = 0, .Width = 7.5!, .Height = 0.25!}
    Private ReadOnly _criteria As New Label With {.Left = 0, .Top = 0.5!, .Width = 7.5!}

    Public Sub New()
        MyBase.New()
        Dim header = Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.PageHeader, "PageHeader")
        header.Height = 0.9!
        header.Controls.AddRange(New ARControl() {_countyName, New Label With {.Top = 0.25!, .Width = 7.5!, .Text = "Revenue Summary by Receipt"}, _criteria})
        ' A new receipt group starts whenever ReceiptNumber changes from one row to the next.
        ' ReportStart's GroupBy emits groups in the order each key first appears, so a receipt's
        ' rows stay together when ReportData lists each receipt's items consecutively.
        Dim receipt = CType(Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.GroupHeader, "GroupHeaderReceipt"), GroupHeader)
        receipt.DataField = "ReceiptNumber"
        receipt.Controls.AddRange(New ARControl() {New TextBox With {.DataField = "ReceiptNumber", .Width = 1.5!},
                                                   New TextBox With {.DataField = "ReceiptDateTime", .Left = 1.5!, .Width = 1.75!, .OutputFormat = "M/d/yyyy h:mm tt"},
                                                   New TextBox With {.DataField = "CustomerName", .Left = 3.25!, .Width = 4.25!}})
        Dim detail = Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.Detail, "Detail")
        detail.Controls.AddRange(New ARControl() {New TextBox With {.DataField = "AccountGroup", .Left = 0.5!, .Width = 3.0!},
                                                  New TextBox With {.DataField = "Total", .Left = 5.5!, .Width = 2.0!, .OutputFormat = "$#,##0.00"}})
        Dim receiptFooter = Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.GroupFooter, "GroupFooterReceipt")
        ' SubTotal, running over GroupHeaderReceipt, restarts at each receipt. It sums the detail
        ' Totals of that receipt only.
        receiptFooter.Controls.AddRange(New ARControl() {New Label With {.Left = 3.5!, .Width = 2.0!, .Text = "Receipt Total:"},
                                                         New TextBox With {.DataField = "Total", .Left = 5.5!, .Width = 2.0!, .OutputFormat = "$#,##0.00",
                                                                           .SummaryType = SummaryType.SubTotal, .SummaryRunning = SummaryRunning.Group, .SummaryGroup = "GroupHeaderReceipt"}})
        Dim footer = Sections.Add(GrapeCity.ActiveReports.Document.Section.SectionType.ReportFooter, "ReportFooter")
        ' GrandTotal sums every detail row's Total. It equals the sum of all receipt totals.
        footer.Controls.AddRange(New ARControl() {New Label With {.Left = 3.5!, .Width = 2.0!, .Text = "Report Total:"},
                                                  New TextBox With {.DataField = "Total", .Left = 5.5!, .Width = 2.0!, .OutputFormat = "$#,##0.00", .SummaryType = SummaryType.GrandTotal}})
    End Sub

    ''' <summary>
    ''' Builds the report's rows from ReportData at report start, before any data is fetched. Each
    ''' row is one receipt and account group with their summed total.
    ''' </summary>
    Private Sub RevenueSummaryByReceiptReport_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        _countyName.Text = AppOptions.GetOption("county_name")
        _criteria.Text = CriteriaString
        ' The account groups are loaded once here and then looked up for each row.
        Dim groups = New Services.AccountService(SqlConnectionString).GetAllAccountGroups()
        Dim rows As New DataTable
        For Each column In {"ReceiptNumber", "CustomerName", "AccountGroup"}
            rows.Columns.Add(column)
        Next
        ' The first three columns are untyped and so hold strings. These two are typed so the date
        ' and currency OutputFormats apply to real values.
        rows.Columns.Add("ReceiptDateTime", GetType(Date))
        rows.Columns.Add("Total", GetType(Decimal))
        ' Example: items (R1, G1, 10), (R1, G1, 5) and (R1, G2, 3) give two rows, R1/G1 15 and
        ' R1/G2 3. The receipt total shown is then 18.
        For Each receiptGroup In ReportData.GroupBy(Function(item) New With {Key item.ReceiptNumber, Key item.AccountGroupId})
            Dim first = receiptGroup.First()
            ' An AccountGroupId with no matching group still yields a row, with a blank account
            ' group. Its amount still counts in the totals.
            Dim group = groups.FirstOrDefault(Function(g) g.Id = receiptGroup.Key.AccountGroupId)
            ' The customer name and date come from the group's first item. Any differing values on
            ' later items of the same receipt are not shown.
            rows.Rows.Add(first.ReceiptNumber, first.CustomerName, If(group Is Nothing, "", group.ReportName), first.ReceiptDateTime, receiptGroup.Sum(Function(item) item.ReceiptTotal))
        Next
        DataSource = rows
    End Sub
End Class
End Namespace
