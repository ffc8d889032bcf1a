Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptePackageFeesAndTaxesTotals
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer Modify it using the designer.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptePackageFeesAndTaxesTotals))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDeedTax = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblTrustTax = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDeedTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTrustTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.txtGrandTotalRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtGrandTotalMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtGrandTotalDeedTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtGrandTotalTrustTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader2 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter2 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblCriteria, Me.Label5, Me.lblCountyName, Me.lblDate, Me.lblRecordingFees, Me.lblMortgageTax, Me.lblDeedTax, Me.Line1, Me.Label6, Me.Label4, Me.lblTrustTax})
        Me.PageHeader1.Height = 0.7609167!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.187!
        Me.lblCriteria.Width = 4.406!
        '
        'Label5
        '
        Me.Label5.Height = 0.25!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "eRecording Fees by Day"
        Me.Label5.Top = 0!
        Me.Label5.Width = 3.0625!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 4.875!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
    "o-char-set: 0"
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0!
        Me.lblCountyName.Width = 2.5625!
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
        'lblRecordingFees
        '
        Me.lblRecordingFees.Height = 0.3329167!
        Me.lblRecordingFees.HyperLink = Nothing
        Me.lblRecordingFees.Left = 5.25!
        Me.lblRecordingFees.Name = "lblRecordingFees"
        Me.lblRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblRecordingFees.Text = "Recording Fees"
        Me.lblRecordingFees.Top = 0.428!
        Me.lblRecordingFees.Width = 0.802!
        '
        'lblMortgageTax
        '
        Me.lblMortgageTax.Height = 0.3329167!
        Me.lblMortgageTax.HyperLink = Nothing
        Me.lblMortgageTax.Left = 6.105!
        Me.lblMortgageTax.Name = "lblMortgageTax"
        Me.lblMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblMortgageTax.Text = "Mortgage Tax"
        Me.lblMortgageTax.Top = 0.428!
        Me.lblMortgageTax.Width = 0.6359997!
        '
        'lblDeedTax
        '
        Me.lblDeedTax.Height = 0.3329167!
        Me.lblDeedTax.HyperLink = Nothing
        Me.lblDeedTax.Left = 7.0!
        Me.lblDeedTax.Name = "lblDeedTax"
        Me.lblDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblDeedTax.Text = "Deed Tax"
        Me.lblDeedTax.Top = 0.427!
        Me.lblDeedTax.Width = 0.4369998!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.7600001!
        Me.Line1.Width = 7.437!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.437!
        Me.Line1.Y1 = 0.7600001!
        Me.Line1.Y2 = 0.7600001!
        '
        'Label6
        '
        Me.Label6.Height = 0.1979167!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.812!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label6.Text = "Vendor"
        Me.Label6.Top = 0.562!
        Me.Label6.Width = 1.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.1979167!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.0!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label4.Text = "Date"
        Me.Label4.Top = 0.562!
        Me.Label4.Width = 0.605!
        '
        'lblTrustTax
        '
        Me.lblTrustTax.Height = 0.3115!
        Me.lblTrustTax.HyperLink = Nothing
        Me.lblTrustTax.Left = 6.854!
        Me.lblTrustTax.Name = "lblTrustTax"
        Me.lblTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblTrustTax.Text = "Public Trust Tax"
        Me.lblTrustTax.Top = 0.427!
        Me.lblTrustTax.Width = 0.5834169!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox2, Me.txtRecordingFees, Me.txtMortgageTax, Me.txtDeedTax, Me.txtTrustTax})
        Me.Detail1.Height = 0.2189167!
        Me.Detail1.Name = "Detail1"
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "VendorName"
        Me.TextBox2.Height = 0.1979167!
        Me.TextBox2.Left = 0.812!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 3.375!
        '
        'txtRecordingFees
        '
        Me.txtRecordingFees.DataField = "RecordingFees"
        Me.txtRecordingFees.Height = 0.1979167!
        Me.txtRecordingFees.Left = 5.052!
        Me.txtRecordingFees.Name = "txtRecordingFees"
        Me.txtRecordingFees.OutputFormat = resources.GetString("txtRecordingFees.OutputFormat")
        Me.txtRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtRecordingFees.Text = Nothing
        Me.txtRecordingFees.Top = 0.0!
        Me.txtRecordingFees.Width = 1.0!
        '
        'txtMortgageTax
        '
        Me.txtMortgageTax.DataField = "MortgageTax"
        Me.txtMortgageTax.Height = 0.1979167!
        Me.txtMortgageTax.Left = 6.157!
        Me.txtMortgageTax.Name = "txtMortgageTax"
        Me.txtMortgageTax.OutputFormat = resources.GetString("txtMortgageTax.OutputFormat")
        Me.txtMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtMortgageTax.Top = 0.0!
        Me.txtMortgageTax.Width = 0.5840006!
        '
        'txtDeedTax
        '
        Me.txtDeedTax.DataField = "DeedTax"
        Me.txtDeedTax.Height = 0.1979167!
        Me.txtDeedTax.Left = 6.741!
        Me.txtDeedTax.Name = "txtDeedTax"
        Me.txtDeedTax.OutputFormat = resources.GetString("txtDeedTax.OutputFormat")
        Me.txtDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtDeedTax.Text = Nothing
        Me.txtDeedTax.Top = 0.0!
        Me.txtDeedTax.Width = 0.6969995!
        '
        'txtTrustTax
        '
        Me.txtTrustTax.DataField = "TrustTax"
        Me.txtTrustTax.Height = 0.1979167!
        Me.txtTrustTax.Left = 6.792!
        Me.txtTrustTax.Name = "txtTrustTax"
        Me.txtTrustTax.OutputFormat = resources.GetString("txtTrustTax.OutputFormat")
        Me.txtTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTrustTax.Top = 0.0!
        Me.txtTrustTax.Width = 0.645!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPageCount, Me.txtPage, Me.Picture})
        Me.PageFooter1.Height = 0.542!
        Me.PageFooter1.Name = "PageFooter1"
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
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.HyperLink = Nothing
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtGrandTotalRecordingFees, Me.txtGrandTotalMortgageTax, Me.txtGrandTotalDeedTax, Me.Line2, Me.Label7, Me.txtGrandTotalTrustTax})
        Me.GroupFooter1.Height = 0.2291667!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtGrandTotalRecordingFees
        '
        Me.txtGrandTotalRecordingFees.DataField = "RecordingFees"
        Me.txtGrandTotalRecordingFees.Height = 0.1979167!
        Me.txtGrandTotalRecordingFees.Left = 5.052!
        Me.txtGrandTotalRecordingFees.Name = "txtGrandTotalRecordingFees"
        Me.txtGrandTotalRecordingFees.OutputFormat = resources.GetString("txtGrandTotalRecordingFees.OutputFormat")
        Me.txtGrandTotalRecordingFees.Style = "font-family: Tahoma; font-size: 9pt; text-align: right"
        Me.txtGrandTotalRecordingFees.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalRecordingFees.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtGrandTotalRecordingFees.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.Subtotal
        Me.txtGrandTotalRecordingFees.Text = Nothing
        Me.txtGrandTotalRecordingFees.Top = 0.0!
        Me.txtGrandTotalRecordingFees.Width = 1.0!
        '
        'txtGrandTotalMortgageTax
        '
        Me.txtGrandTotalMortgageTax.DataField = "MortgageTax"
        Me.txtGrandTotalMortgageTax.Height = 0.1979167!
        Me.txtGrandTotalMortgageTax.Left = 6.105!
        Me.txtGrandTotalMortgageTax.Name = "txtGrandTotalMortgageTax"
        Me.txtGrandTotalMortgageTax.OutputFormat = resources.GetString("txtGrandTotalMortgageTax.OutputFormat")
        Me.txtGrandTotalMortgageTax.Style = "font-family: Tahoma; font-size: 9pt; text-align: right"
        Me.txtGrandTotalMortgageTax.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalMortgageTax.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtGrandTotalMortgageTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.Subtotal
        Me.txtGrandTotalMortgageTax.Text = Nothing
        Me.txtGrandTotalMortgageTax.Top = 0.0!
        Me.txtGrandTotalMortgageTax.Width = 0.6359997!
        '
        'txtGrandTotalDeedTax
        '
        Me.txtGrandTotalDeedTax.DataField = "DeedTax"
        Me.txtGrandTotalDeedTax.Height = 0.1979167!
        Me.txtGrandTotalDeedTax.Left = 6.741!
        Me.txtGrandTotalDeedTax.Name = "txtGrandTotalDeedTax"
        Me.txtGrandTotalDeedTax.OutputFormat = resources.GetString("txtGrandTotalDeedTax.OutputFormat")
        Me.txtGrandTotalDeedTax.Style = "font-family: Tahoma; font-size: 9pt; text-align: right"
        Me.txtGrandTotalDeedTax.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalDeedTax.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtGrandTotalDeedTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.Subtotal
        Me.txtGrandTotalDeedTax.Text = Nothing
        Me.txtGrandTotalDeedTax.Top = 0.0!
        Me.txtGrandTotalDeedTax.Width = 0.6959996!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 5.052!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 2.385!
        Me.Line2.X1 = 5.052!
        Me.Line2.X2 = 7.437!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'Label7
        '
        Me.Label7.Height = 0.1979167!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 4.02!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold"
        Me.Label7.Text = "Grand Total:"
        Me.Label7.Top = 0.0!
        Me.Label7.Width = 0.9069998!
        '
        'txtGrandTotalTrustTax
        '
        Me.txtGrandTotalTrustTax.DataField = "TrustTax"
        Me.txtGrandTotalTrustTax.Height = 0.1979167!
        Me.txtGrandTotalTrustTax.Left = 6.792!
        Me.txtGrandTotalTrustTax.Name = "txtGrandTotalTrustTax"
        Me.txtGrandTotalTrustTax.OutputFormat = resources.GetString("txtGrandTotalTrustTax.OutputFormat")
        Me.txtGrandTotalTrustTax.Style = "font-family: Tahoma; font-size: 9pt; text-align: right"
        Me.txtGrandTotalTrustTax.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalTrustTax.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtGrandTotalTrustTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.Subtotal
        Me.txtGrandTotalTrustTax.Text = Nothing
        Me.txtGrandTotalTrustTax.Top = 0.0!
        Me.txtGrandTotalTrustTax.Width = 0.645!
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1})
        Me.GroupHeader2.DataField = "ReceiptDate"
        Me.GroupHeader2.Height = 0.21875!
        Me.GroupHeader2.KeepTogether = True
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "ReceiptDate"
        Me.TextBox1.Height = 0.1979167!
        Me.TextBox1.Left = 0.0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 1.0!
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Height = 0.0!
        Me.GroupFooter2.Name = "GroupFooter2"
        '
        'rptePackageFeesAndTaxesTotals
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size" & _
                    ": 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-styl" & _
                    "e: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents lblRecordingFees As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblMortgageTax As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDeedTax As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtRecordingFees As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtMortgageTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtDeedTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrandTotalRecordingFees As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrandTotalMortgageTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrandTotalDeedTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupHeader2 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupFooter2 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents lblTrustTax As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtTrustTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrandTotalTrustTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
