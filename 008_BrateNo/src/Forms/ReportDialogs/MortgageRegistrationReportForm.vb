Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The mortgage registration report's criteria: the year (rptMortgageRegistration.LoadData), the
''' certification date and the captions of the two fee columns the report takes. The report shows in
''' a preview of the main window that owns this dialog.
''' </summary>
Public Class MortgageRegistrationReportForm

    Private Sub MortgageRegistrationReportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        nudYear.Value = Today.Year
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        If Not CertificationDate.HasDate Then
            MessageBox.Show("Please enter the certification date.", "Mortgage Registration Report", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim report As New rptMortgageRegistration With {.CertificationDate = CertificationDate.DateOnly.Value,
                                                        .MortgageFeesCollectedLabel = txtMortgageFeesLabel.Text, .HeritageTrustCollectedLabel = txtHeritageTrustLabel.Text}
        report.LoadData(CInt(nudYear.Value))
        frmPreview.ShowReport(Me, "Mortgage Registration Report", report)
    End Sub

End Class
End Namespace
