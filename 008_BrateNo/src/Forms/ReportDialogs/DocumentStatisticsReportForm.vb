Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The document statistics report's criteria (PageMismatchesReport): the record dates, the document
''' numbers and whether documents without images or restricted ones are left out. The documents whose
''' page count differs from their images show in a preview of the main window that owns this dialog.
''' </summary>
Public Class DocumentStatisticsReportForm

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        Me.Cursor = Cursors.WaitCursor
        Dim report As New PageMismatchesReport
        report.DateFrom = If(DateFrom.HasDate, DateFrom.DateOnly.Value.ToShortDateString(), "")
        report.DateTo = If(DateTo.HasDate, DateTo.DateOnly.Value.ToShortDateString(), "")
        report.DocumentFrom = DocumentFrom.Text.Trim()
        report.DocumentTo = DocumentTo.Text.Trim()
        report.ExcludeDocsWithoutImage = chkExcludeDocsWithoutImage.Checked
        report.ExcludeRestricted = chkExcludeRestricted.Checked
        frmPreview.ShowReport(Me, "Document Statistics Report", report)
    End Sub

End Class
End Namespace
