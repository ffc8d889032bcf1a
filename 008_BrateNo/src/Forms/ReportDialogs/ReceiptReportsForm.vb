Imports BrateNo.Classes.Options.SqlBuilder
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The receipt reports' criteria: the receipt dates and numbers, and for the revenue summaries the
''' receipts counted (cash basis, accrual) and how they are summed (by receipt, day or month:
''' RevenueSummaryReportBuilder fetches the rows the report shows); the receipt adjustments of the
''' same range show in rptFNRReceipts. The report shows in a preview of the main window that owns
''' this dialog.
''' </summary>
Public Class ReceiptReportsForm

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        If Not BeginDate.HasDate OrElse Not EndDate.HasDate Then
            MessageBox.Show("Please enter both dates.", "Receipt Reports", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim lastSecond = EndDate.DateOnly.Value.AddDays(1).AddSeconds(-1)
        If rbAdjustments.Checked Then
            Dim adjustments As New rptFNRReceipts With {.CriteriaString = "Receipt Dates: " & BeginDate.DateOnly.Value.ToShortDateString() & " - " & EndDate.DateOnly.Value.ToShortDateString()}
            adjustments.LoadData(New AdjustmentReportCriteria With {.BeginDate = BeginDate.DateOnly, .EndDate = lastSecond,
                                                                    .ReceiptNumberRangeBegin = BeginReceiptNumber.Text.Trim(), .ReceiptNumberRangeEnd = EndReceiptNumber.Text.Trim()})
            frmPreview.ShowReport(Me, "Receipt Adjustments", adjustments)
            Exit Sub
        End If

        Dim criteria As New RevenueSummaryReportCriteria(Of RevenueSummaryReportItem) With {
            .BeginDate = BeginDate.DateOnly, .EndDate = lastSecond, .BeginReceiptNumber = BeginReceiptNumber.Text.Trim(), .EndReceiptNumber = EndReceiptNumber.Text.Trim(),
            .CashBasis = rbCashBasis.Checked, .Accrual = rbAccrual.Checked}
        Dim report As GrapeCity.ActiveReports.SectionReport
        If rbByReceipt.Checked Then
            criteria.ReportType = RevneueSummaryReceiptReportOptions.ByReceipt
            report = New Global.BrateNo.Reports.RevenueSummaryByReceiptReport With {.CriteriaString = criteria.ToString()}
        ElseIf rbByMonth.Checked Then
            criteria.ReportType = RevneueSummaryReceiptReportOptions.ByMonth
            report = New Global.BrateNo.Reports.RevenueSummaryByMonthReport With {.CriteriaString = criteria.ToString()}
        Else
            criteria.ReportType = RevneueSummaryReceiptReportOptions.ByDay
            ' The footer's subtotals and their formulas are the office's revenue summary options.
            Dim footer As New RevenueSummaryFooterSubreportArgs With {.State = AppOptions.GetOption("office_state"),
                .SubtotalLabel1 = AppOptions.GetOption("rpt_rev_summary_label_1"), .Formula1 = AppOptions.GetOption("rpt_rev_summary_formula_1"),
                .SubtotalLabel2 = AppOptions.GetOption("rpt_rev_summary_label_2"), .Formula2 = AppOptions.GetOption("rpt_rev_summary_formula_2"),
                .SubtotalLabel3 = AppOptions.GetOption("rpt_rev_summary_label_3"), .Formula3 = AppOptions.GetOption("rpt_rev_summary_formula_3"),
                .SubtotalLabel4 = AppOptions.GetOption("rpt_rev_summary_label_4"), .Formula4 = AppOptions.GetOption("rpt_rev_summary_formula_4"),
                .SubtotalLabel5 = AppOptions.GetOption("rpt_rev_summary_label_5"), .Formula5 = AppOptions.GetOption("rpt_rev_summary_formula_5")}
            report = New Global.BrateNo.Reports.RevenueSummaryByDayReport(footer) With {.CriteriaString = criteria.ToString()}
        End If
        Dim builder As New RevenueSummaryReportBuilder With {.Criteria = criteria, .Report = report}
        Dim preview As New frmPreview(New ProcessIndicatorControl(builder), report, Me) With {.Text = "Revenue Summary", .MdiParent = Me.Owner}
        preview.Show()
        ' Left hidden, it closes with the preview.
        Me.Hide()
    End Sub

End Class
End Namespace
