Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptePackageDocuments
	Inherits GrapeCity.ActiveReports.SectionReport

	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the ActiveReports Designer
	Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader

	'NOTE: The following procedure is required by the ActiveReports Designer
	'It can be modified using the ActiveReports Designer.
	'Do not modify it using the code editor.
	Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptePackageDocuments))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.SubDocuments = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.txtGrandTotalRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtGrandTotalMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtGrandTotalDeedTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtGrandTotalTrustTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalDeedTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader2 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtVendorName = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter2 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtTotalTrustTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.VendorTotalTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotalTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVendorName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendorTotalTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label5, Me.lblCriteria, Me.lblCountyName, Me.lblDate, Me.Label3, Me.Label4, Me.Label6, Me.Label7, Me.TextBox2, Me.Label2, Me.Line4})
        Me.PageHeader1.Height = 0.4480833!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label5
        '
        Me.Label5.Height = 0.25!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "eRecording Fees Detail"
        Me.Label5.Top = 0!
        Me.Label5.Width = 3.0625!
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
        'Label3
        '
        Me.Label3.Height = 0.1979167!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.291!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label3.Text = "Record Date/Time"
        Me.Label3.Top = 0!
        Me.Label3.Visible = False
        Me.Label3.Width = 1.271!
        '
        'Label4
        '
        Me.Label4.Height = 0.1979167!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.697!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label4.Text = "Mortgage Tax"
        Me.Label4.Top = 0!
        Me.Label4.Visible = False
        Me.Label4.Width = 0.865!
        '
        'Label6
        '
        Me.Label6.Height = 0.1979167!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.521!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label6.Text = "Deed Tax"
        Me.Label6.Top = 0!
        Me.Label6.Visible = False
        Me.Label6.Width = 0.6770001!
        '
        'Label7
        '
        Me.Label7.Height = 0.1979167!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 3.406!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label7.Text = "Recording Fees"
        Me.Label7.Top = 0!
        Me.Label7.Visible = False
        Me.Label7.Width = 1!
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.1979167!
        Me.TextBox2.Left = 3.469!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.TextBox2.Text = "Type"
        Me.TextBox2.Top = 0!
        Me.TextBox2.Visible = False
        Me.TextBox2.Width = 1!
        '
        'Label2
        '
        Me.Label2.Height = 0.1979167!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.469!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label2.Text = "Doc Number"
        Me.Label2.Top = 0!
        Me.Label2.Visible = False
        Me.Label2.Width = 1!
        '
        'Line4
        '
        Me.Line4.Height = 0!
        Me.Line4.Left = 0!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.438!
        Me.Line4.Width = 7.437!
        Me.Line4.X1 = 0!
        Me.Line4.X2 = 7.437!
        Me.Line4.Y1 = 0.438!
        Me.Line4.Y2 = 0.438!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.SubDocuments, Me.TextBox1, Me.Label1, Me.Label9, Me.TextBox3, Me.Label11, Me.TextBox4})
        Me.Detail1.Height = 0.5833333!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'SubDocuments
        '
        Me.SubDocuments.CloseBorder = False
        Me.SubDocuments.Height = 0.104!
        Me.SubDocuments.Left = 0.437!
        Me.SubDocuments.Name = "SubDocuments"
        Me.SubDocuments.Report = Nothing
        Me.SubDocuments.ReportName = "SubReport1"
        Me.SubDocuments.Top = 0.441!
        Me.SubDocuments.Width = 7.0!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "PackageNumber"
        Me.TextBox1.Height = 0.1979167!
        Me.TextBox1.Left = 0.823!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 1.687!
        '
        'Label1
        '
        Me.Label1.Height = 0.1979167!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label1.Text = "Package #"
        Me.Label1.Top = 7.105427E-15!
        Me.Label1.Width = 0.823!
        '
        'Label9
        '
        Me.Label9.Height = 0.1979167!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 3.166!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label9.Text = "Receipt #"
        Me.Label9.Top = 0!
        Me.Label9.Width = 0.6990004!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "ReceiptNumber"
        Me.TextBox3.Height = 0.1979167!
        Me.TextBox3.Left = 3.865!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 2.219!
        '
        'Label11
        '
        Me.Label11.Height = 0.1979167!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label11.Text = "Submitter:"
        Me.Label11.Top = 0.21!
        Me.Label11.Width = 0.823!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "SubmitterName"
        Me.TextBox4.Height = 0.1979167!
        Me.TextBox4.Left = 0.823!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.21!
        Me.TextBox4.Width = 5.261!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPageCount, Me.txtPage, Me.Picture})
        Me.PageFooter1.Height = 0.4586667!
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
        Me.Picture.Left = 0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0!
        Me.Picture.Width = 2.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line1})
        Me.GroupHeader1.Height = 0.02083334!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.573!
        Me.Line1.Width = 7.5!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 7.5!
        Me.Line1.Y1 = 0.573!
        Me.Line1.Y2 = 0.573!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtGrandTotalRecordingFees, Me.txtGrandTotalMortgageTax, Me.txtGrandTotalDeedTax, Me.Label8, Me.Line3, Me.txtGrandTotalTrustTax})
        Me.GroupFooter1.Height = 0.219!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtGrandTotalRecordingFees
        '
        Me.txtGrandTotalRecordingFees.DataField = "RecordingFees"
        Me.txtGrandTotalRecordingFees.Height = 0.198!
        Me.txtGrandTotalRecordingFees.Left = 5.145!
        Me.txtGrandTotalRecordingFees.Name = "txtGrandTotalRecordingFees"
        Me.txtGrandTotalRecordingFees.OutputFormat = resources.GetString("txtGrandTotalRecordingFees.OutputFormat")
        Me.txtGrandTotalRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtGrandTotalRecordingFees.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotalRecordingFees.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtGrandTotalRecordingFees.Text = Nothing
        Me.txtGrandTotalRecordingFees.Top = 0.01!
        Me.txtGrandTotalRecordingFees.Width = 0.8649998!
        '
        'txtGrandTotalMortgageTax
        '
        Me.txtGrandTotalMortgageTax.DataField = "MortgageTax"
        Me.txtGrandTotalMortgageTax.Height = 0.198!
        Me.txtGrandTotalMortgageTax.Left = 6.01!
        Me.txtGrandTotalMortgageTax.Name = "txtGrandTotalMortgageTax"
        Me.txtGrandTotalMortgageTax.OutputFormat = resources.GetString("txtGrandTotalMortgageTax.OutputFormat")
        Me.txtGrandTotalMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtGrandTotalMortgageTax.SummaryGroup = "GroupHeader2"
        Me.txtGrandTotalMortgageTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtGrandTotalMortgageTax.Text = Nothing
        Me.txtGrandTotalMortgageTax.Top = 0.021!
        Me.txtGrandTotalMortgageTax.Width = 0.6989999!
        '
        'txtGrandTotalDeedTax
        '
        Me.txtGrandTotalDeedTax.DataField = "DeedTax"
        Me.txtGrandTotalDeedTax.Height = 0.198!
        Me.txtGrandTotalDeedTax.Left = 6.76!
        Me.txtGrandTotalDeedTax.Name = "txtGrandTotalDeedTax"
        Me.txtGrandTotalDeedTax.OutputFormat = resources.GetString("txtGrandTotalDeedTax.OutputFormat")
        Me.txtGrandTotalDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtGrandTotalDeedTax.SummaryGroup = "GroupHeader2"
        Me.txtGrandTotalDeedTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtGrandTotalDeedTax.Text = Nothing
        Me.txtGrandTotalDeedTax.Top = 0.021!
        Me.txtGrandTotalDeedTax.Width = 0.6560001!
        '
        'Label8
        '
        Me.Label8.Height = 0.1979167!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 2.402!
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New GrapeCity.ActiveReports.PaddingEx(2, 1, 2, 2)
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label8.Text = "Grand Total:"
        Me.Label8.Top = 0.021!
        Me.Label8.Width = 2.702!
        '
        'Line3
        '
        Me.Line3.Height = 8.334033E-05!
        Me.Line3.Left = 5.104!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.01091666!
        Me.Line3.Width = 2.3335!
        Me.Line3.X1 = 5.104!
        Me.Line3.X2 = 7.4375!
        Me.Line3.Y1 = 0.011!
        Me.Line3.Y2 = 0.01091666!
        '
        'txtGrandTotalTrustTax
        '
        Me.txtGrandTotalTrustTax.DataField = "TrustTax"
        Me.txtGrandTotalTrustTax.Height = 0.208!
        Me.txtGrandTotalTrustTax.Left = 6.76!
        Me.txtGrandTotalTrustTax.Name = "txtGrandTotalTrustTax"
        Me.txtGrandTotalTrustTax.OutputFormat = resources.GetString("txtGrandTotalTrustTax.OutputFormat")
        Me.txtGrandTotalTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtGrandTotalTrustTax.SummaryGroup = "GroupHeader2"
        Me.txtGrandTotalTrustTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtGrandTotalTrustTax.Text = Nothing
        Me.txtGrandTotalTrustTax.Top = 0.0!
        Me.txtGrandTotalTrustTax.Width = 0.6769996!
        '
        'txtTotalRecordingFees
        '
        Me.txtTotalRecordingFees.DataField = "RecordingFees"
        Me.txtTotalRecordingFees.Height = 0.198!
        Me.txtTotalRecordingFees.Left = 5.145!
        Me.txtTotalRecordingFees.Name = "txtTotalRecordingFees"
        Me.txtTotalRecordingFees.OutputFormat = resources.GetString("txtTotalRecordingFees.OutputFormat")
        Me.txtTotalRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalRecordingFees.SummaryGroup = "GroupHeader2"
        Me.txtTotalRecordingFees.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalRecordingFees.Text = Nothing
        Me.txtTotalRecordingFees.Top = 0.0!
        Me.txtTotalRecordingFees.Width = 0.865!
        '
        'txtTotalMortgageTax
        '
        Me.txtTotalMortgageTax.DataField = "MortgageTax"
        Me.txtTotalMortgageTax.Height = 0.198!
        Me.txtTotalMortgageTax.Left = 6.084!
        Me.txtTotalMortgageTax.Name = "txtTotalMortgageTax"
        Me.txtTotalMortgageTax.OutputFormat = resources.GetString("txtTotalMortgageTax.OutputFormat")
        Me.txtTotalMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalMortgageTax.SummaryGroup = "GroupHeader2"
        Me.txtTotalMortgageTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalMortgageTax.Text = Nothing
        Me.txtTotalMortgageTax.Top = 0.0!
        Me.txtTotalMortgageTax.Width = 0.6250002!
        '
        'txtTotalDeedTax
        '
        Me.txtTotalDeedTax.DataField = "DeedTax"
        Me.txtTotalDeedTax.Height = 0.198!
        Me.txtTotalDeedTax.Left = 6.76!
        Me.txtTotalDeedTax.Name = "txtTotalDeedTax"
        Me.txtTotalDeedTax.OutputFormat = resources.GetString("txtTotalDeedTax.OutputFormat")
        Me.txtTotalDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalDeedTax.SummaryGroup = "GroupHeader2"
        Me.txtTotalDeedTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalDeedTax.Text = Nothing
        Me.txtTotalDeedTax.Top = 0.0!
        Me.txtTotalDeedTax.Width = 0.6560001!
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label10, Me.txtVendorName})
        Me.GroupHeader2.DataField = "VendorName"
        Me.GroupHeader2.Height = 0.1979167!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'Label10
        '
        Me.Label10.Height = 0.1979167!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label10.Text = "Vendor:"
        Me.Label10.Top = 0!
        Me.Label10.Width = 0.615!
        '
        'txtVendorName
        '
        Me.txtVendorName.DataField = "VendorName"
        Me.txtVendorName.Height = 0.1979167!
        Me.txtVendorName.Left = 0.707!
        Me.txtVendorName.Name = "txtVendorName"
        Me.txtVendorName.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.txtVendorName.Text = Nothing
        Me.txtVendorName.Top = 0.0!
        Me.txtVendorName.Width = 2.584!
        '
        'GroupFooter2
        '
        Me.GroupFooter2.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.VendorTotalTextBox, Me.txtTotalRecordingFees, Me.txtTotalMortgageTax, Me.txtTotalDeedTax, Me.Line2, Me.txtTotalTrustTax})
        Me.GroupFooter2.Height = 0.219!
        Me.GroupFooter2.Name = "GroupFooter2"
        '
        'Line2
        '
        Me.Line2.Height = 8.333102E-05!
        Me.Line2.Left = 5.104!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 2.3335!
        Me.Line2.X1 = 5.104!
        Me.Line2.X2 = 7.4375!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 8.333102E-05!
        '
        'txtTotalTrustTax
        '
        Me.txtTotalTrustTax.DataField = "TrustTax"
        Me.txtTotalTrustTax.Height = 0.1979167!
        Me.txtTotalTrustTax.Left = 6.864!
        Me.txtTotalTrustTax.Name = "txtTotalTrustTax"
        Me.txtTotalTrustTax.OutputFormat = resources.GetString("txtTotalTrustTax.OutputFormat")
        Me.txtTotalTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTotalTrustTax.SummaryGroup = "GroupHeader2"
        Me.txtTotalTrustTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalTrustTax.Text = Nothing
        Me.txtTotalTrustTax.Top = 0.0!
        Me.txtTotalTrustTax.Width = 0.573!
        '
        'VendorTotalTextBox
        '
        Me.VendorTotalTextBox.DataField = "VendorName"
        Me.VendorTotalTextBox.Height = 0.219!
        Me.VendorTotalTextBox.Left = 2.402!
        Me.VendorTotalTextBox.Name = "VendorTotalTextBox"
        Me.VendorTotalTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(2, 2, 2, 2)
        Me.VendorTotalTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 1"
        Me.VendorTotalTextBox.Text = Nothing
        Me.VendorTotalTextBox.Top = 0.0!
        Me.VendorTotalTextBox.Width = 2.702!
        '
        'rptePackageDocuments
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-" & _
                    "size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotalTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVendorName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendorTotalTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents txtTotalRecordingFees As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTotalMortgageTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTotalDeedTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents GroupHeader2 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter2 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents txtGrandTotalRecordingFees As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrandTotalMortgageTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrandTotalDeedTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents SubDocuments As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtVendorName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrandTotalTrustTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTotalTrustTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents VendorTotalTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
