Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class rptRevenueAcctBreakdown
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TitleLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents lblFeeName As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents txtSubTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents txtAcctName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAcctNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents Shape2 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Friend WithEvents txtGroupTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents lblAcctTotal As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents GroupHeader2 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter2 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents subGrandTotals As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private WithEvents txtCriteria As GrapeCity.ActiveReports.SectionReportModel.TextBox
    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptRevenueAcctBreakdown))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TitleLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtCriteria = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.lblFeeName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtSubTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.txtAcctNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtAcctName = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.subGrandTotals = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.Shape2 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.lblAcctTotal = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtGroupTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader2 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.GroupFooter2 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFeeName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcctNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcctName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAcctTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGroupTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblCountyName, Me.lblCriteria, Me.lblDate, Me.TitleLabel, Me.txtCriteria})
        Me.PageHeader1.Height = 0.396!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 4.875!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo" &
    "-char-set: 0"
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 3.062!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0!
        Me.lblCriteria.Visible = False
        Me.lblCriteria.Width = 0.9690001!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.1875!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.875!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.1875!
        Me.lblDate.Width = 2.5625!
        '
        'TitleLabel
        '
        Me.TitleLabel.Height = 0.25!
        Me.TitleLabel.HyperLink = Nothing
        Me.TitleLabel.Left = 0!
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.TitleLabel.Text = "Fee and Reception Item Summary"
        Me.TitleLabel.Top = 0!
        Me.TitleLabel.Width = 3.0625!
        '
        'txtCriteria
        '
        Me.txtCriteria.Height = 0.188!
        Me.txtCriteria.Left = 0!
        Me.txtCriteria.Name = "txtCriteria"
        Me.txtCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtCriteria.Text = Nothing
        Me.txtCriteria.Top = 0.188!
        Me.txtCriteria.Width = 4.76!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Height = 0!
        Me.Detail1.Name = "Detail1"
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 7.375!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 7.375!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0!
        '
        'lblFeeName
        '
        Me.lblFeeName.DataField = "FeeName"
        Me.lblFeeName.Height = 0.1875!
        Me.lblFeeName.HyperLink = Nothing
        Me.lblFeeName.Left = 0!
        Me.lblFeeName.MultiLine = False
        Me.lblFeeName.Name = "lblFeeName"
        Me.lblFeeName.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap"
        Me.lblFeeName.Text = "FeeName"
        Me.lblFeeName.Top = 0!
        Me.lblFeeName.Width = 3.125!
        '
        'txtSubTotal
        '
        Me.txtSubTotal.DataField = "SubTotal"
        Me.txtSubTotal.DistinctField = "SubTotal"
        Me.txtSubTotal.Height = 0.1979167!
        Me.txtSubTotal.Left = 6.1875!
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.OutputFormat = resources.GetString("txtSubTotal.OutputFormat")
        Me.txtSubTotal.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtSubTotal.SummaryGroup = "GroupHeader2"
        Me.txtSubTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSubTotal.Text = "SubTotal"
        Me.txtSubTotal.Top = 0!
        Me.txtSubTotal.Width = 1.0!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter1.Height = 0.5416667!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.125!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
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
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 5.75!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Shape1, Me.txtAcctNumber, Me.txtAcctName})
        Me.GroupHeader1.DataField = "Name"
        Me.GroupHeader1.Height = 0.1979167!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.LightGray
        Me.Shape1.Height = 0.1875!
        Me.Shape1.Left = 0!
        Me.Shape1.LineColor = System.Drawing.Color.DimGray
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape1.Top = 0!
        Me.Shape1.Width = 7.5!
        '
        'txtAcctNumber
        '
        Me.txtAcctNumber.DataField = "Number"
        Me.txtAcctNumber.Height = 0.1875!
        Me.txtAcctNumber.Left = 2.5!
        Me.txtAcctNumber.Name = "txtAcctNumber"
        Me.txtAcctNumber.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; vertical-align: middle"
        Me.txtAcctNumber.Text = "Account Number"
        Me.txtAcctNumber.Top = 0!
        Me.txtAcctNumber.Width = 2.042!
        '
        'txtAcctName
        '
        Me.txtAcctName.DataField = "Name"
        Me.txtAcctName.Height = 0.19!
        Me.txtAcctName.Left = 0.0625!
        Me.txtAcctName.Name = "txtAcctName"
        Me.txtAcctName.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; vertical-align: middle"
        Me.txtAcctName.Text = "Account Name"
        Me.txtAcctName.Top = 0!
        Me.txtAcctName.Width = 2.4375!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.subGrandTotals, Me.Shape2, Me.lblAcctTotal, Me.txtGroupTotal})
        Me.GroupFooter1.Height = 0.2916667!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'subGrandTotals
        '
        Me.subGrandTotals.CloseBorder = False
        Me.subGrandTotals.Height = 0.125!
        Me.subGrandTotals.Left = 0.0625!
        Me.subGrandTotals.Name = "subGrandTotals"
        Me.subGrandTotals.Report = Nothing
        Me.subGrandTotals.ReportName = ""
        Me.subGrandTotals.Top = 0.125!
        Me.subGrandTotals.Width = 2.9375!
        '
        'Shape2
        '
        Me.Shape2.BackColor = System.Drawing.Color.Gainsboro
        Me.Shape2.Height = 0.1875!
        Me.Shape2.Left = 5.1875!
        Me.Shape2.LineColor = System.Drawing.Color.Transparent
        Me.Shape2.Name = "Shape2"
        Me.Shape2.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape2.Top = 0!
        Me.Shape2.Width = 2.3125!
        '
        'lblAcctTotal
        '
        Me.lblAcctTotal.Height = 0.2!
        Me.lblAcctTotal.HyperLink = Nothing
        Me.lblAcctTotal.Left = 5.1875!
        Me.lblAcctTotal.MultiLine = False
        Me.lblAcctTotal.Name = "lblAcctTotal"
        Me.lblAcctTotal.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap"
        Me.lblAcctTotal.Text = "Account Total:"
        Me.lblAcctTotal.Top = 0!
        Me.lblAcctTotal.Width = 1.0!
        '
        'txtGroupTotal
        '
        Me.txtGroupTotal.DataField = "SubTotal"
        Me.txtGroupTotal.DistinctField = "SubTotal"
        Me.txtGroupTotal.Height = 0.1875!
        Me.txtGroupTotal.Left = 6.3125!
        Me.txtGroupTotal.Name = "txtGroupTotal"
        Me.txtGroupTotal.OutputFormat = resources.GetString("txtGroupTotal.OutputFormat")
        Me.txtGroupTotal.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtGroupTotal.SummaryGroup = "GroupHeader1"
        Me.txtGroupTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtGroupTotal.Text = "Group Total"
        Me.txtGroupTotal.Top = 0!
        Me.txtGroupTotal.Width = 0.8125!
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblFeeName, Me.txtSubTotal})
        Me.GroupHeader2.DataField = "FeeName"
        Me.GroupHeader2.Height = 0.1979167!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line1})
        Me.GroupFooter2.Height = 0.01041667!
        Me.GroupFooter2.Name = "GroupFooter2"
        '
        'rptRevenueAcctBreakdown
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.GroupHeader2)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter2)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; fo" &
            "nt-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFeeName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcctNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcctName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAcctTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGroupTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
End Namespace
