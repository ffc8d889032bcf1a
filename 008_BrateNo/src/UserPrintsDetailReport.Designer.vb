Namespace BrateNo.Forms.Reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserPrintsDetailReport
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
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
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
        Me.txtUserName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtDocNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtDateStamp = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtWorkStation = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lblUserPrints = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtUserPrints = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lblPrintCount = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtPrintCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblTitle, Me.lblCountyName, Me.lblCriteria, Me.lblDate, Me.Line, Me.Label1, Me.Label2, Me.Label3, Me.Label4})
        Me.PageHeader1.Height = 0.8!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtUserName})
        Me.GroupHeader1.DataField = "UserName"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        Me.GroupHeader1.Height = 0.25!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtDocNumber, Me.txtPage1, Me.txtDateStamp, Me.txtWorkStation, Me.Line1})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Height = 0.1875!
        Me.Detail1.Name = "Detail1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblUserPrints, Me.txtUserPrints})
        Me.GroupFooter1.Height = 0.25!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line3, Me.lblPrintCount, Me.txtPrintCount})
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
        Me.lblTitle.Text = "Printing Statistics Detail"
        Me.lblTitle.Top = 0!
        Me.lblTitle.Width = 3.75!
        Me.lblTitle.Name = "lblTitle"
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 4.5!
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
        Me.lblCriteria.Width = 3.75!
        Me.lblCriteria.Name = "lblCriteria"
        '
        'lblDate
        '
        Me.lblDate.Height = 0.1875!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.5!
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
        Me.Line.Width = 7.375!
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 7.4375!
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
        Me.Label1.Text = "Document #"
        Me.Label1.Top = 0.5625!
        Me.Label1.Width = 1.75!
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.8125!
        Me.Label2.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label2.Text = "Page"
        Me.Label2.Top = 0.5625!
        Me.Label2.Width = 0.75!
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.5625!
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label3.Text = "Printed"
        Me.Label3.Top = 0.5625!
        Me.Label3.Width = 2.25!
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.8125!
        Me.Label4.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label4.Text = "Workstation"
        Me.Label4.Top = 0.5625!
        Me.Label4.Width = 2.625!
        Me.Label4.Name = "Label4"
        '
        'txtUserName
        '
        Me.txtUserName.Height = 0.1875!
        Me.txtUserName.Left = 0.0625!
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Style = "ddo-char-set: 0; font-weight: bold; font-size: 9pt; font-family: Tahoma; "
        Me.txtUserName.Text = Nothing
        Me.txtUserName.Top = 0.03!
        Me.txtUserName.Width = 3.75!
        Me.txtUserName.DataField = "UserName"
        '
        'txtDocNumber
        '
        Me.txtDocNumber.Height = 0.1875!
        Me.txtDocNumber.Left = 0.0625!
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDocNumber.Text = Nothing
        Me.txtDocNumber.Top = 0!
        Me.txtDocNumber.Width = 1.75!
        Me.txtDocNumber.DataField = "DocNumber"
        '
        'txtPage1
        '
        Me.txtPage1.Height = 0.1875!
        Me.txtPage1.Left = 1.8125!
        Me.txtPage1.Name = "txtPage1"
        Me.txtPage1.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtPage1.Text = Nothing
        Me.txtPage1.Top = 0!
        Me.txtPage1.Width = 0.75!
        Me.txtPage1.DataField = "Page"
        '
        'txtDateStamp
        '
        Me.txtDateStamp.Height = 0.1875!
        Me.txtDateStamp.Left = 2.5625!
        Me.txtDateStamp.Name = "txtDateStamp"
        Me.txtDateStamp.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDateStamp.Text = Nothing
        Me.txtDateStamp.Top = 0!
        Me.txtDateStamp.Width = 2.25!
        Me.txtDateStamp.DataField = "DateStamp"
        Me.txtDateStamp.OutputFormat = "M/d/yyyy h:mm:ss tt"
        '
        'txtWorkStation
        '
        Me.txtWorkStation.Height = 0.1875!
        Me.txtWorkStation.Left = 4.8125!
        Me.txtWorkStation.Name = "txtWorkStation"
        Me.txtWorkStation.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtWorkStation.Text = Nothing
        Me.txtWorkStation.Top = 0!
        Me.txtWorkStation.Width = 2.625!
        Me.txtWorkStation.DataField = "WorkStation"
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0625!
        Me.Line1.LineWeight = 1!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.1875!
        Me.Line1.Width = 7.375!
        Me.Line1.X1 = 0.0625!
        Me.Line1.X2 = 7.4375!
        Me.Line1.Y1 = 0.1875!
        Me.Line1.Y2 = 0.1875!
        Me.Line1.Visible = False
        '
        'lblUserPrints
        '
        Me.lblUserPrints.Height = 0.1875!
        Me.lblUserPrints.HyperLink = Nothing
        Me.lblUserPrints.Left = 0.0625!
        Me.lblUserPrints.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblUserPrints.Text = "Pages printed:"
        Me.lblUserPrints.Top = 0.03!
        Me.lblUserPrints.Width = 1.775!
        Me.lblUserPrints.Name = "lblUserPrints"
        '
        'txtUserPrints
        '
        Me.txtUserPrints.Height = 0.1875!
        Me.txtUserPrints.Left = 1.875!
        Me.txtUserPrints.Name = "txtUserPrints"
        Me.txtUserPrints.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtUserPrints.Text = Nothing
        Me.txtUserPrints.Top = 0.03!
        Me.txtUserPrints.Width = 0.75!
        Me.txtUserPrints.DataField = "UserPrintID"
        Me.txtUserPrints.SummaryGroup = "GroupHeader1"
        Me.txtUserPrints.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtUserPrints.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtUserPrints.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0625!
        Me.Line3.LineWeight = 1!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.03!
        Me.Line3.Width = 7.375!
        Me.Line3.X1 = 0.0625!
        Me.Line3.X2 = 7.4375!
        Me.Line3.Y1 = 0.03!
        Me.Line3.Y2 = 0.03!
        '
        'lblPrintCount
        '
        Me.lblPrintCount.Height = 0.1875!
        Me.lblPrintCount.HyperLink = Nothing
        Me.lblPrintCount.Left = 0.0625!
        Me.lblPrintCount.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblPrintCount.Text = "Pages printed:"
        Me.lblPrintCount.Top = 0.0625!
        Me.lblPrintCount.Width = 2.5!
        Me.lblPrintCount.Name = "lblPrintCount"
        '
        'txtPrintCount
        '
        Me.txtPrintCount.Height = 0.1875!
        Me.txtPrintCount.Left = 2.625!
        Me.txtPrintCount.Name = "txtPrintCount"
        Me.txtPrintCount.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtPrintCount.Text = Nothing
        Me.txtPrintCount.Top = 0.0625!
        Me.txtPrintCount.Width = 1.25!
        Me.txtPrintCount.DataField = "UserPrintID"
        Me.txtPrintCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtPrintCount.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPrintCount.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 5.75!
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
        'UserPrintsDetailReport
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ", "Normal"))
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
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
    Private WithEvents txtUserName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtDateStamp As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtWorkStation As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents lblUserPrints As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtUserPrints As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents lblPrintCount As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtPrintCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
