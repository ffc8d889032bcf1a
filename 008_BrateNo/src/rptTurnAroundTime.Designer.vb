Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptTurnAroundTime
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
        Me.txtDocNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtInstrument = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRecordDateTime = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtDateReturned = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtReturnTo = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPages = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtTotalDays = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lblDocCount = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtDocCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.lblCompliant = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtCompliant = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.lblAverageDays = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtAverageDays = New GrapeCity.ActiveReports.SectionReportModel.TextBox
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
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtDocNumber, Me.txtInstrument, Me.txtRecordDateTime, Me.txtDateReturned, Me.txtReturnTo, Me.txtPages, Me.txtTotalDays, Me.Line1})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Height = 0.1875!
        Me.Detail1.Name = "Detail1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line3, Me.lblDocCount, Me.txtDocCount, Me.lblCompliant, Me.txtCompliant, Me.lblAverageDays, Me.txtAverageDays})
        Me.ReportFooter1.Height = 0.6875!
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
        Me.lblTitle.Text = "Turn Around Time Report"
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
        Me.Label1.Width = 1.25!
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.3125!
        Me.Label2.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label2.Text = "Instrument"
        Me.Label2.Top = 0.5625!
        Me.Label2.Width = 1.6875!
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3!
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label3.Text = "Recorded"
        Me.Label3.Top = 0.5625!
        Me.Label3.Width = 0.875!
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.875!
        Me.Label4.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label4.Text = "Returned"
        Me.Label4.Top = 0.5625!
        Me.Label4.Width = 0.875!
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.75!
        Me.Label5.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label5.Text = "Return To"
        Me.Label5.Top = 0.5625!
        Me.Label5.Width = 1.75!
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 6.5!
        Me.Label6.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label6.Text = "Pages"
        Me.Label6.Top = 0.5625!
        Me.Label6.Width = 0.5!
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 7!
        Me.Label7.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label7.Text = "Days"
        Me.Label7.Top = 0.5625!
        Me.Label7.Width = 0.5!
        Me.Label7.Name = "Label7"
        '
        'txtDocNumber
        '
        Me.txtDocNumber.Height = 0.1875!
        Me.txtDocNumber.Left = 0.0625!
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDocNumber.Text = Nothing
        Me.txtDocNumber.Top = 0!
        Me.txtDocNumber.Width = 1.25!
        Me.txtDocNumber.DataField = "DocNumber"
        '
        'txtInstrument
        '
        Me.txtInstrument.Height = 0.1875!
        Me.txtInstrument.Left = 1.3125!
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtInstrument.Text = Nothing
        Me.txtInstrument.Top = 0!
        Me.txtInstrument.Width = 1.6875!
        Me.txtInstrument.DataField = "Instrument"
        '
        'txtRecordDateTime
        '
        Me.txtRecordDateTime.Height = 0.1875!
        Me.txtRecordDateTime.Left = 3!
        Me.txtRecordDateTime.Name = "txtRecordDateTime"
        Me.txtRecordDateTime.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtRecordDateTime.Text = Nothing
        Me.txtRecordDateTime.Top = 0!
        Me.txtRecordDateTime.Width = 0.875!
        Me.txtRecordDateTime.DataField = "RecordDateTime"
        Me.txtRecordDateTime.OutputFormat = "MM/dd/yyyy"
        '
        'txtDateReturned
        '
        Me.txtDateReturned.Height = 0.1875!
        Me.txtDateReturned.Left = 3.875!
        Me.txtDateReturned.Name = "txtDateReturned"
        Me.txtDateReturned.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDateReturned.Text = Nothing
        Me.txtDateReturned.Top = 0!
        Me.txtDateReturned.Width = 0.875!
        Me.txtDateReturned.DataField = "DateReturned"
        Me.txtDateReturned.OutputFormat = "MM/dd/yyyy"
        '
        'txtReturnTo
        '
        Me.txtReturnTo.Height = 0.1875!
        Me.txtReturnTo.Left = 4.75!
        Me.txtReturnTo.Name = "txtReturnTo"
        Me.txtReturnTo.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtReturnTo.Text = Nothing
        Me.txtReturnTo.Top = 0!
        Me.txtReturnTo.Width = 1.75!
        Me.txtReturnTo.DataField = "ReturnTo"
        '
        'txtPages
        '
        Me.txtPages.Height = 0.1875!
        Me.txtPages.Left = 6.5!
        Me.txtPages.Name = "txtPages"
        Me.txtPages.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtPages.Text = Nothing
        Me.txtPages.Top = 0!
        Me.txtPages.Width = 0.5!
        Me.txtPages.DataField = "Pages"
        '
        'txtTotalDays
        '
        Me.txtTotalDays.Height = 0.1875!
        Me.txtTotalDays.Left = 7!
        Me.txtTotalDays.Name = "txtTotalDays"
        Me.txtTotalDays.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtTotalDays.Text = Nothing
        Me.txtTotalDays.Top = 0!
        Me.txtTotalDays.Width = 0.5!
        Me.txtTotalDays.DataField = "TotalDays"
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
        'lblDocCount
        '
        Me.lblDocCount.Height = 0.1875!
        Me.lblDocCount.HyperLink = Nothing
        Me.lblDocCount.Left = 0.0625!
        Me.lblDocCount.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblDocCount.Text = "Documents returned:"
        Me.lblDocCount.Top = 0.0625!
        Me.lblDocCount.Width = 2.5!
        Me.lblDocCount.Name = "lblDocCount"
        '
        'txtDocCount
        '
        Me.txtDocCount.Height = 0.1875!
        Me.txtDocCount.Left = 2.625!
        Me.txtDocCount.Name = "txtDocCount"
        Me.txtDocCount.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDocCount.Text = Nothing
        Me.txtDocCount.Top = 0.0625!
        Me.txtDocCount.Width = 1.25!
        Me.txtDocCount.DataField = "DocNumber"
        Me.txtDocCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtDocCount.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtDocCount.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        '
        'lblCompliant
        '
        Me.lblCompliant.Height = 0.1875!
        Me.lblCompliant.HyperLink = Nothing
        Me.lblCompliant.Left = 0.0625!
        Me.lblCompliant.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblCompliant.Text = "Returned within the compliance days:"
        Me.lblCompliant.Top = 0.25!
        Me.lblCompliant.Width = 2.5!
        Me.lblCompliant.Name = "lblCompliant"
        '
        'txtCompliant
        '
        Me.txtCompliant.Height = 0.1875!
        Me.txtCompliant.Left = 2.625!
        Me.txtCompliant.Name = "txtCompliant"
        Me.txtCompliant.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtCompliant.Text = Nothing
        Me.txtCompliant.Top = 0.25!
        Me.txtCompliant.Width = 1.25!
        '
        'lblAverageDays
        '
        Me.lblAverageDays.Height = 0.1875!
        Me.lblAverageDays.HyperLink = Nothing
        Me.lblAverageDays.Left = 0.0625!
        Me.lblAverageDays.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblAverageDays.Text = "Average days to return:"
        Me.lblAverageDays.Top = 0.4375!
        Me.lblAverageDays.Width = 2.5!
        Me.lblAverageDays.Name = "lblAverageDays"
        '
        'txtAverageDays
        '
        Me.txtAverageDays.Height = 0.1875!
        Me.txtAverageDays.Left = 2.625!
        Me.txtAverageDays.Name = "txtAverageDays"
        Me.txtAverageDays.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtAverageDays.Text = Nothing
        Me.txtAverageDays.Top = 0.4375!
        Me.txtAverageDays.Width = 1.25!
        Me.txtAverageDays.DataField = "TotalDays"
        Me.txtAverageDays.OutputFormat = "0.##"
        Me.txtAverageDays.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtAverageDays.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtAverageDays.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Avg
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
        'rptTurnAroundTime
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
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
    Private WithEvents txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtInstrument As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtRecordDateTime As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtDateReturned As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtReturnTo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPages As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTotalDays As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents lblDocCount As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtDocCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblCompliant As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtCompliant As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblAverageDays As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtAverageDays As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
