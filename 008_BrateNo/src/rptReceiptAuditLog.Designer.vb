Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptReceiptAuditLog
    Inherits GrapeCity.ActiveReports.SectionReport

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Report Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.lblTitle = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtReceiptNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtReceiptDateTime = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRecUser = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtTitle = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtEventDateTime = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtLogUser = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtDetails = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtChangeDetails = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lblEntryCount = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtEntryCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblTitle, Me.lblCountyName, Me.lblCriteria, Me.lblDate, Me.Line, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7})
        Me.PageHeader1.Height = 0.8!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtReceiptNumber, Me.txtReceiptDateTime, Me.txtRecUser, Me.txtTitle, Me.txtEventDateTime, Me.txtLogUser, Me.txtDetails, Me.txtChangeDetails, Me.Line1})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Height = 0.375!
        Me.Detail1.Name = "Detail1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line3, Me.lblEntryCount, Me.txtEntryCount})
        Me.ReportFooter1.Height = 0.3125!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount})
        Me.PageFooter1.Height = 0.4375!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'lblTitle
        '
        Me.lblTitle.Height = 0.25!
        Me.lblTitle.HyperLink = Nothing
        Me.lblTitle.Left = 0.0625!
        Me.lblTitle.Style = "ddo-char-set: 0; font-weight: bold; font-size: 12pt; font-family: Tahoma; "
        Me.lblTitle.Text = "Receipt Audit Log"
        Me.lblTitle.Top = 0!
        Me.lblTitle.Width = 5!
        Me.lblTitle.Name = "lblTitle"
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 7!
        Me.lblCountyName.Style = "ddo-char-set: 0; text-align: right; font-size: 9.75pt; font-family: Tahoma; "
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0!
        Me.lblCountyName.Width = 2.9375!
        Me.lblCountyName.Name = "lblCountyName"
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Style = "ddo-char-set: 0; font-size: 9.75pt; font-family: Tahoma; "
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.25!
        Me.lblCriteria.Width = 5!
        Me.lblCriteria.Name = "lblCriteria"
        '
        'lblDate
        '
        Me.lblDate.Height = 0.1875!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7!
        Me.lblDate.Style = "ddo-char-set: 0; text-align: right; font-size: 9.75pt; font-family: Tahoma; "
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.1875!
        Me.lblDate.Width = 2.9375!
        Me.lblDate.Name = "lblDate"
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0625!
        Me.Line.LineWeight = 4!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.5!
        Me.Line.Width = 9.875!
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 9.9375!
        Me.Line.Y1 = 0.5!
        Me.Line.Y2 = 0.5!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0625!
        Me.Label1.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label1.Text = "Receipt #"
        Me.Label1.Top = 0.5625!
        Me.Label1.Width = 0.875!
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.9375!
        Me.Label2.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label2.Text = "Receipt Date"
        Me.Label2.Top = 0.5625!
        Me.Label2.Width = 1.25!
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.1875!
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label3.Text = "Receipted By"
        Me.Label3.Top = 0.5625!
        Me.Label3.Width = 1!
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.1875!
        Me.Label4.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label4.Text = "Event"
        Me.Label4.Top = 0.5625!
        Me.Label4.Width = 1.125!
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.3125!
        Me.Label5.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label5.Text = "Logged"
        Me.Label5.Top = 0.5625!
        Me.Label5.Width = 1.25!
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.5625!
        Me.Label6.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label6.Text = "By"
        Me.Label6.Top = 0.5625!
        Me.Label6.Width = 1!
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 6.5625!
        Me.Label7.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label7.Text = "Details"
        Me.Label7.Top = 0.5625!
        Me.Label7.Width = 3.375!
        Me.Label7.Name = "Label7"
        '
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.Height = 0.1875!
        Me.txtReceiptNumber.Left = 0.0625!
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtReceiptNumber.Text = Nothing
        Me.txtReceiptNumber.Top = 0!
        Me.txtReceiptNumber.Width = 0.875!
        Me.txtReceiptNumber.DataField = "ReceiptNumber"
        '
        'txtReceiptDateTime
        '
        Me.txtReceiptDateTime.Height = 0.1875!
        Me.txtReceiptDateTime.Left = 0.9375!
        Me.txtReceiptDateTime.Name = "txtReceiptDateTime"
        Me.txtReceiptDateTime.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtReceiptDateTime.Text = Nothing
        Me.txtReceiptDateTime.Top = 0!
        Me.txtReceiptDateTime.Width = 1.25!
        Me.txtReceiptDateTime.DataField = "ReceiptDateTime"
        Me.txtReceiptDateTime.OutputFormat = "M/d/yyyy h:mm tt"
        '
        'txtRecUser
        '
        Me.txtRecUser.Height = 0.1875!
        Me.txtRecUser.Left = 2.1875!
        Me.txtRecUser.Name = "txtRecUser"
        Me.txtRecUser.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtRecUser.Text = Nothing
        Me.txtRecUser.Top = 0!
        Me.txtRecUser.Width = 1!
        Me.txtRecUser.DataField = "RecUser"
        '
        'txtTitle
        '
        Me.txtTitle.Height = 0.1875!
        Me.txtTitle.Left = 3.1875!
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtTitle.Text = Nothing
        Me.txtTitle.Top = 0!
        Me.txtTitle.Width = 1.125!
        Me.txtTitle.DataField = "Title"
        '
        'txtEventDateTime
        '
        Me.txtEventDateTime.Height = 0.1875!
        Me.txtEventDateTime.Left = 4.3125!
        Me.txtEventDateTime.Name = "txtEventDateTime"
        Me.txtEventDateTime.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtEventDateTime.Text = Nothing
        Me.txtEventDateTime.Top = 0!
        Me.txtEventDateTime.Width = 1.25!
        Me.txtEventDateTime.DataField = "EventDateTime"
        Me.txtEventDateTime.OutputFormat = "M/d/yyyy h:mm tt"
        '
        'txtLogUser
        '
        Me.txtLogUser.Height = 0.1875!
        Me.txtLogUser.Left = 5.5625!
        Me.txtLogUser.Name = "txtLogUser"
        Me.txtLogUser.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtLogUser.Text = Nothing
        Me.txtLogUser.Top = 0!
        Me.txtLogUser.Width = 1!
        Me.txtLogUser.DataField = "LogUser"
        '
        'txtDetails
        '
        Me.txtDetails.Height = 0.1875!
        Me.txtDetails.Left = 6.5625!
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDetails.Text = Nothing
        Me.txtDetails.Top = 0!
        Me.txtDetails.Width = 3.375!
        Me.txtDetails.DataField = "Details"
        '
        'txtChangeDetails
        '
        Me.txtChangeDetails.Height = 0.1875!
        Me.txtChangeDetails.Left = 1!
        Me.txtChangeDetails.Name = "txtChangeDetails"
        Me.txtChangeDetails.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtChangeDetails.Text = Nothing
        Me.txtChangeDetails.Top = 0.1875!
        Me.txtChangeDetails.Width = 8.9375!
        Me.txtChangeDetails.CanGrow = True
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0625!
        Me.Line1.LineWeight = 1!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.375!
        Me.Line1.Width = 9.875!
        Me.Line1.X1 = 0.0625!
        Me.Line1.X2 = 9.9375!
        Me.Line1.Y1 = 0.375!
        Me.Line1.Y2 = 0.375!
        Me.Line1.Visible = False
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0625!
        Me.Line3.LineWeight = 1!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.03!
        Me.Line3.Width = 9.875!
        Me.Line3.X1 = 0.0625!
        Me.Line3.X2 = 9.9375!
        Me.Line3.Y1 = 0.03!
        Me.Line3.Y2 = 0.03!
        '
        'lblEntryCount
        '
        Me.lblEntryCount.Height = 0.1875!
        Me.lblEntryCount.HyperLink = Nothing
        Me.lblEntryCount.Left = 0.0625!
        Me.lblEntryCount.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblEntryCount.Text = "Log entries:"
        Me.lblEntryCount.Top = 0.0625!
        Me.lblEntryCount.Width = 2.5!
        Me.lblEntryCount.Name = "lblEntryCount"
        '
        'txtEntryCount
        '
        Me.txtEntryCount.Height = 0.1875!
        Me.txtEntryCount.Left = 2.625!
        Me.txtEntryCount.Name = "txtEntryCount"
        Me.txtEntryCount.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtEntryCount.Text = Nothing
        Me.txtEntryCount.Top = 0.0625!
        Me.txtEntryCount.Width = 1.25!
        Me.txtEntryCount.DataField = "EntryID"
        Me.txtEntryCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtEntryCount.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtEntryCount.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 8.25!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "ddo-char-set: 0; text-align: right; font-size: 9.75pt; font-family: Tahoma; "
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 0!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPage.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 0.4375!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'rptReceiptAuditLog
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ", "Normal"))
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents ReportFooter1 As GrapeCity.ActiveReports.SectionReportModel.ReportFooter
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents lblTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtReceiptNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtReceiptDateTime As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtRecUser As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTitle As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtEventDateTime As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtLogUser As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtDetails As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtChangeDetails As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents lblEntryCount As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtEntryCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
