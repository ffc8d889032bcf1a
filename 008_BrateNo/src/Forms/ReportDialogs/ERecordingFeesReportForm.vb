Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The eRecording fees report's criteria: the receipt dates (ReportsService.GetERecordingFeesInfo)
''' and the tax columns shown. Each day's eRecorded receipts are totalled by vendor in
''' rptePackageFeesAndTaxesTotals, shown in a preview of the main window that owns this dialog.
''' </summary>
Public Class ERecordingFeesReportForm

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        ' Both dates are required; the end date goes to the service as the bare date, with no time
        ' of day added here.
        If Not StartDate.HasDate OrElse Not EndDate.HasDate Then
            MessageBox.Show("Please enter both dates.", "eRecording Fees Report", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim fees = New Services.ReportsService(SqlConnectionString).GetERecordingFeesInfo(StartDate.DateOnly.Value, EndDate.DateOnly.Value)
        ' One row per receipt day and vendor, with all four fee and tax columns present whichever
        ' of them the report is asked to show.
        Dim totals As New DataTable
        totals.Columns.Add("ReceiptDate", GetType(Date))
        totals.Columns.Add("VendorName")
        For Each column In {"RecordingFees", "MortgageTax", "DeedTax", "TrustTax"}
            totals.Columns.Add(column, GetType(Decimal))
        Next
        ' The anonymous key's Key fields compare by value, so one vendor's receipts on one
        ' calendar day fall into one group whatever their times. For example, two receipts of one
        ' vendor that day with recording fees of 10 and 15 give a single row of 25. Rows come out
        ' ordered by day, then by vendor name.
        For Each day In fees.GroupBy(Function(f) New With {Key .Day = f.ReceiptDateTime.Value.Date, Key f.VendorName}).OrderBy(Function(g) g.Key.Day).ThenBy(Function(g) g.Key.VendorName)
            totals.Rows.Add(day.Key.Day, day.Key.VendorName, day.Sum(Function(f) f.RecordingFees), day.Sum(Function(f) f.MortgageTax), day.Sum(Function(f) f.DeedTax), day.Sum(Function(f) f.TrustTax))
        Next
        ' The check boxes pass through as the report's column flags; the totals above are worked
        ' out the same way either way.
        Dim report As New rptePackageFeesAndTaxesTotals With {.DataSource = totals, .bShowTrustTax = chkShowTrustTax.Checked, .bShowMortgageTax = chkShowMortgageTax.Checked,
                                                             .CriteriaString = "Receipt Dates: " & StartDate.DateOnly.Value.ToShortDateString() & " - " & EndDate.DateOnly.Value.ToShortDateString()}
        frmPreview.ShowReport(Me, "eRecording Fees Report", report)
    End Sub

End Class
End Namespace
