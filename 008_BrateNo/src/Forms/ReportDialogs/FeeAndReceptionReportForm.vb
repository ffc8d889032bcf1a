Imports BrateNo.Classes.Options.SqlBuilder
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.Enums
Imports BrateNo.Common.Reports.InitializationInfo
Imports BrateNo.Common.Reports.POCO

Namespace BrateNo.Forms.ReportDialogs
''' <summary>
''' The fee and reception report's criteria (FeeAndReceptionReportBuilder): the record dates, the
''' document numbers, the customer, the order and what each document shows with it (parties,
''' addresses, legals, related documents, fees by account). The office's labels, county and
''' disclaimer come from ReportsService.GetFeeAndReceptionReportFormInitializationInfo. The legal
''' size report shows in a preview of the main window that owns this dialog.
''' </summary>
Public Class FeeAndReceptionReportForm

    ''' <summary>
    ''' Declared As Object, so its members are bound late at run time. Load sets it and
    ''' btnPreview_Click reads it throughout, so Load has to have run before a preview.
    ''' </summary>
    Private _initializationInfo As Object

    Private Sub FeeAndReceptionReportForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Fetched once each time the dialog opens, for the current user, server and database.
        _initializationInfo = New Services.ReportsService(SqlConnectionString).GetFeeAndReceptionReportFormInitializationInfo(CurrentUser.UserID, CurrentConnectionInfo.Server, CurrentConnectionInfo.Database)
        ' This is the list held by the initialization info, so the insert changes that list too.
        ' Putting -1 at index 0 makes All Customers the first choice, and -1 means no customer
        ' restriction below.
        Dim customers As List(Of StandardComboBoxItem) = _initializationInfo.Customers
        customers.Insert(0, New StandardComboBoxItem(-1, "All Customers"))
        cboCustomer.DisplayMember = "DisplayText"
        cboCustomer.ValueMember = "Value"
        cboCustomer.DataSource = customers
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        If Not BeginDate.HasDate OrElse Not EndDate.HasDate Then
            MessageBox.Show("Please enter both dates.", "Fee & Reception Report", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' This is -1 for All Customers, otherwise the chosen customer's id.
        Dim customerId = CInt(cboCustomer.SelectedValue)
        ' The end date is stretched to its last second, so documents recorded up to 23:59:59 on
        ' that day are included. A customer id of zero or less leaves RestrictByCustomer empty.
        ' With neither the book-and-page nor the record-date option checked, the order is by
        ' document number. Restricted and protected access both follow the one authorization flag.
        Dim criteria As New FeeAndReceptionReportCriteria(Of FeeAndReceptionReportIntermediateItem) With {
            .BeginDate = BeginDate.DateOnly, .EndDate = EndDate.DateOnly.Value.AddDays(1).AddSeconds(-1),
            .BeginDocumentNumber = BeginDocumentNumber.Text.Trim(), .EndDocumentNumber = EndDocumentNumber.Text.Trim(),
            .RestrictByCustomer = If(customerId > 0, customerId, CType(Nothing, Integer?)),
            .SortOrder = If(rbSortBookAndPage.Checked, FeeAndReceptionReportSortOrder.BookAndPage, If(rbSortRecordDate.Checked, FeeAndReceptionReportSortOrder.OrderDate, FeeAndReceptionReportSortOrder.DocumentNumber)),
            .ShowAllParties = chkShowAllParties.Checked, .ShowAddresses = chkShowAddresses.Checked, .ShowLegals = chkShowLegals.Checked,
            .ShowRelatedDocuments = chkShowRelatedDocuments.Checked, .ShowAccountBreakdown = chkShowAccountBreakdown.Checked,
            .IncludeRestrictedDocuments = _initializationInfo.AuthorizedToViewRestrictedDocuments, .CanViewProtectedDocuments = _initializationInfo.AuthorizedToViewRestrictedDocuments,
            .UseLongTimeFormat = _initializationInfo.UseLongTimeFormat}
        ' The Show flags are copied from the criteria so the layout matches what the builder
        ' loads. The disclaimer prints only when it has text, and the criteria line adds the
        ' customer's name only when one customer is chosen.
        Dim reportInfo As New FeeAndReceptionReportInitializationInfo With {
            .CountyName = _initializationInfo.CountyName, .BookLabel = _initializationInfo.BookLabel, .PageLabel = _initializationInfo.PageLabel,
            .AssessorLabel = _initializationInfo.AssessorTabLabel, .Disclaimer = _initializationInfo.Disclaimer, .ShowDisclaimer = Not String.IsNullOrWhiteSpace(_initializationInfo.Disclaimer),
            .ShowVolumeCert = _initializationInfo.ShowVolumeCert, .UseLongTimeFormat = _initializationInfo.UseLongTimeFormat, .UseMetesAndBounds = _initializationInfo.UseMetesAndBounds,
            .LegalsSubreportInitializationInfo = _initializationInfo.LegalsSubreportInitializationInfo,
            .CriteriaString = "Recorded " & BeginDate.DateOnly.Value.ToShortDateString() & " - " & EndDate.DateOnly.Value.ToShortDateString() & If(customerId > 0, "; " & cboCustomer.Text, ""),
            .ShowAllParties = criteria.ShowAllParties, .ShowAddresses = criteria.ShowAddresses, .ShowLegals = criteria.ShowLegals,
            .ShowRelatedDocuments = criteria.ShowRelatedDocuments, .ShowAccountBreakdown = criteria.ShowAccountBreakdown}
        Dim report As New Global.BrateNo.Reports.FeeAndReceptionReportLegalSize(reportInfo)
        ' No data is loaded in this method: the builder, holding the criteria and the report it
        ' fills, goes to the preview inside a progress control.
        Dim builder As New FeeAndReceptionReportBuilder(criteria, report)
        ' MdiParent is this dialog's owner, so the preview opens as a child of that main window,
        ' and Show returns at once rather than waiting for it to close.
        Dim preview As New frmPreview(New ProcessIndicatorControl(builder), report, Me) With {.Text = "Fee & Reception Report", .MdiParent = Me.Owner}
        preview.Show()
        ' Left hidden, it closes with the preview.
        Me.Hide()
    End Sub

End Class
End Namespace
