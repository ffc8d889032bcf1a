Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptTableDepartmentList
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
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.lblTitle = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtDeptName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtCode = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtActive = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lblDeptCount = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtDeptCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblTitle, Me.lblCountyName, Me.lblCriteria, Me.lblDate, Me.Line, Me.Label1, Me.Label2, Me.Label3})
        Me.PageHeader1.Height = 0.8!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtDeptName})
        Me.GroupHeader1.DataField = "DeptName"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        Me.GroupHeader1.Height = 0.25!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtName, Me.txtCode, Me.txtActive, Me.Line1})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Height = 0.1875!
        Me.Detail1.Name = "Detail1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblDeptCount, Me.txtDeptCount})
        Me.GroupFooter1.Height = 0.25!
        Me.GroupFooter1.Name = "GroupFooter1"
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
        Me.lblTitle.Text = "Department/Instrument List"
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
        Me.Label1.Text = "Instrument"
        Me.Label1.Top = 0.5625!
        Me.Label1.Width = 3!
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.0625!
        Me.Label2.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label2.Text = "Code"
        Me.Label2.Top = 0.5625!
        Me.Label2.Width = 1.25!
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 4.3125!
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label3.Text = "Active"
        Me.Label3.Top = 0.5625!
        Me.Label3.Width = 0.75!
        Me.Label3.Name = "Label3"
        '
        'txtDeptName
        '
        Me.txtDeptName.Height = 0.1875!
        Me.txtDeptName.Left = 0.0625!
        Me.txtDeptName.Name = "txtDeptName"
        Me.txtDeptName.Style = "ddo-char-set: 0; font-weight: bold; font-size: 9pt; font-family: Tahoma; "
        Me.txtDeptName.Text = Nothing
        Me.txtDeptName.Top = 0.03!
        Me.txtDeptName.Width = 3.75!
        Me.txtDeptName.DataField = "DeptName"
        '
        'txtName
        '
        Me.txtName.Height = 0.1875!
        Me.txtName.Left = 0.0625!
        Me.txtName.Name = "txtName"
        Me.txtName.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtName.Text = Nothing
        Me.txtName.Top = 0!
        Me.txtName.Width = 3!
        Me.txtName.DataField = "Name"
        '
        'txtCode
        '
        Me.txtCode.Height = 0.1875!
        Me.txtCode.Left = 3.0625!
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtCode.Text = Nothing
        Me.txtCode.Top = 0!
        Me.txtCode.Width = 1.25!
        Me.txtCode.DataField = "Code"
        '
        'txtActive
        '
        Me.txtActive.Height = 0.1875!
        Me.txtActive.Left = 4.3125!
        Me.txtActive.Name = "txtActive"
        Me.txtActive.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtActive.Text = Nothing
        Me.txtActive.Top = 0!
        Me.txtActive.Width = 0.75!
        Me.txtActive.DataField = "ActiveText"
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
        'lblDeptCount
        '
        Me.lblDeptCount.Height = 0.1875!
        Me.lblDeptCount.HyperLink = Nothing
        Me.lblDeptCount.Left = 0.0625!
        Me.lblDeptCount.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblDeptCount.Text = "Instruments:"
        Me.lblDeptCount.Top = 0.03!
        Me.lblDeptCount.Width = 1.15!
        Me.lblDeptCount.Name = "lblDeptCount"
        '
        'txtDeptCount
        '
        Me.txtDeptCount.Height = 0.1875!
        Me.txtDeptCount.Left = 1.25!
        Me.txtDeptCount.Name = "txtDeptCount"
        Me.txtDeptCount.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDeptCount.Text = Nothing
        Me.txtDeptCount.Top = 0.03!
        Me.txtDeptCount.Width = 0.75!
        Me.txtDeptCount.DataField = "Name"
        Me.txtDeptCount.SummaryGroup = "GroupHeader1"
        Me.txtDeptCount.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtDeptCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtDeptCount.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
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
        'rptTableDepartmentList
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
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ", "Normal"))
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents lblTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtDeptName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtCode As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtActive As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents lblDeptCount As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtDeptCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
