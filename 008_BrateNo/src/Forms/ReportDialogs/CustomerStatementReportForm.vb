Imports BrateNo.Common.Criteria

Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The customer statement's criteria (rptCustomerStatement.LoadData): the account customer and the
''' receipt dates. The statement shows in a preview of the main window that owns this dialog.
''' </summary>
Public Class CustomerStatementReportForm

    Private Sub CustomerStatementReportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cboCustomer.DisplayMember = "DisplayText"
        cboCustomer.ValueMember = "Value"
        cboCustomer.DataSource = New Services.CustomerService(SqlConnectionString).GetCustomerBalance(New CustomerCriteria With {.OnlyCreditOrDebitCustomers = True})
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        If cboCustomer.SelectedValue Is Nothing OrElse Not StartDate.HasDate OrElse Not EndDate.HasDate Then
            MessageBox.Show("Please choose a customer and enter both dates.", "Customer Statements", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim report As New rptCustomerStatement
        report.LoadData(CInt(cboCustomer.SelectedValue), StartDate.DateOnly.Value, EndDate.DateOnly.Value)
        frmPreview.ShowReport(Me, "Customer Statement", report)
    End Sub

End Class
End Namespace
