Imports BrateNo.Common.Criteria
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The account balance reports' criteria: the customer (all customers for the balances) and the
''' effective date (rptCustomerBalances.LoadData), and for a customer's open items the sort order
''' (rptCustOpenItems.LoadData). The report shows in a preview of the main window that owns this
''' dialog.
''' </summary>
Public Class AccountBalancesReportForm

    Private Sub AccountBalancesReportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim customers = New Services.CustomerService(SqlConnectionString).GetCustomerBalance(New CustomerCriteria With {.OnlyCreditOrDebitCustomers = True})
        customers.Insert(0, New StandardComboBoxItem(-1, "All Customers"))
        cboCustomer.DisplayMember = "DisplayText"
        cboCustomer.ValueMember = "Value"
        cboCustomer.DataSource = customers
        cboSortBy.SelectedIndex = 0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        Dim customerId = CInt(cboCustomer.SelectedValue)
        If Not EffectiveDate.HasDate OrElse (rbOpenItems.Checked AndAlso customerId < 0) Then
            MessageBox.Show("Please enter the effective date; open items are listed for one customer.", "Account Balances", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim report As GrapeCity.ActiveReports.SectionReport
        If rbOpenItems.Checked Then
            Dim openItems As New rptCustOpenItems
            openItems.LoadData(customerId, EffectiveDate.DateOnly.Value.AddDays(1).AddSeconds(-1), cboSortBy.Text)
            report = openItems
        Else
            Dim balances As New rptCustomerBalances With {.bAllCustomers = customerId < 0}
            balances.LoadData(customerId, EffectiveDate.DateOnly.Value)
            report = balances
        End If
        frmPreview.ShowReport(Me, "Account Balances", report)
    End Sub

End Class
End Namespace
