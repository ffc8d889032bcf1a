Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptePackageDocumentDetails
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptePackageDocumentDetails))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDeedTax = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDeedTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTrustTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.lblTrustTax = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtSubtotalRecordingFees = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSubtotalMortgageTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtSubtotalDeedTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtSubtotalTrustTax = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalRecordingFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalMortgageTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalDeedTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubtotalTrustTax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.001000032F
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label3
        '
        Me.Label3.Height = 0.1979167F
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.395F
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label3.Text = "Record Date/Time"
        Me.Label3.Top = 0.08400001F
        Me.Label3.Width = 1.271F
        '
        'lblDeedTax
        '
        Me.lblDeedTax.Height = 0.282F
        Me.lblDeedTax.HyperLink = Nothing
        Me.lblDeedTax.Left = 6.51F
        Me.lblDeedTax.Name = "lblDeedTax"
        Me.lblDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblDeedTax.Text = "Deed Tax"
        Me.lblDeedTax.Top = 0.0!
        Me.lblDeedTax.Width = 0.4899998F
        '
        'lblMortgageTax
        '
        Me.lblMortgageTax.Height = 0.282F
        Me.lblMortgageTax.HyperLink = Nothing
        Me.lblMortgageTax.Left = 5.655F
        Me.lblMortgageTax.Name = "lblMortgageTax"
        Me.lblMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblMortgageTax.Text = "Mortgage Tax"
        Me.lblMortgageTax.Top = 0.0!
        Me.lblMortgageTax.Width = 0.6249995F
        '
        'lblRecordingFees
        '
        Me.lblRecordingFees.Height = 0.281F
        Me.lblRecordingFees.HyperLink = Nothing
        Me.lblRecordingFees.Left = 4.865F
        Me.lblRecordingFees.Name = "lblRecordingFees"
        Me.lblRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblRecordingFees.Text = "Recording Fees"
        Me.lblRecordingFees.Top = 0.001F
        Me.lblRecordingFees.Width = 0.7089996F
        '
        'TextBox2
        '
        Me.TextBox2.Height = 0.1979167F
        Me.TextBox2.Left = 1.053F
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.TextBox2.Text = "Type"
        Me.TextBox2.Top = 0.08400001F
        Me.TextBox2.Width = 1.0!
        '
        'Label2
        '
        Me.Label2.Height = 0.1979167F
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
        Me.Label2.Text = "Document #"
        Me.Label2.Top = 0.08400001F
        Me.Label2.Width = 1.0!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.txtRecordingFees, Me.txtDeedTax, Me.txtMortgageTax, Me.txtTrustTax})
        Me.Detail1.Height = 0.198F
        Me.Detail1.Name = "Detail1"
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "DocNumber"
        Me.TextBox3.Height = 0.1979167F
        Me.TextBox3.Left = 0.0!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 1.0!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "InstrumentType"
        Me.TextBox4.Height = 0.1979167F
        Me.TextBox4.Left = 1.053F
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 2.281F
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "RecordDateTime"
        Me.TextBox5.Height = 0.1979167F
        Me.TextBox5.Left = 3.395F
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 1.271F
        '
        'txtRecordingFees
        '
        Me.txtRecordingFees.DataField = "RecordingFees"
        Me.txtRecordingFees.Height = 0.198F
        Me.txtRecordingFees.Left = 4.855F
        Me.txtRecordingFees.Name = "txtRecordingFees"
        Me.txtRecordingFees.OutputFormat = resources.GetString("txtRecordingFees.OutputFormat")
        Me.txtRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtRecordingFees.Text = Nothing
        Me.txtRecordingFees.Top = 0.0!
        Me.txtRecordingFees.Width = 0.7189994F
        '
        'txtDeedTax
        '
        Me.txtDeedTax.DataField = "DeedTax"
        Me.txtDeedTax.Height = 0.198F
        Me.txtDeedTax.Left = 6.332F
        Me.txtDeedTax.Name = "txtDeedTax"
        Me.txtDeedTax.OutputFormat = resources.GetString("txtDeedTax.OutputFormat")
        Me.txtDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtDeedTax.Text = Nothing
        Me.txtDeedTax.Top = 0.0!
        Me.txtDeedTax.Width = 0.6459994F
        '
        'txtMortgageTax
        '
        Me.txtMortgageTax.DataField = "MortgageTax"
        Me.txtMortgageTax.Height = 0.1979167F
        Me.txtMortgageTax.Left = 5.574F
        Me.txtMortgageTax.Name = "txtMortgageTax"
        Me.txtMortgageTax.OutputFormat = resources.GetString("txtMortgageTax.OutputFormat")
        Me.txtMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtMortgageTax.Text = Nothing
        Me.txtMortgageTax.Top = 0.0!
        Me.txtMortgageTax.Width = 0.7060003F
        '
        'txtTrustTax
        '
        Me.txtTrustTax.DataField = "TrustTax"
        Me.txtTrustTax.Height = 0.1979167F
        Me.txtTrustTax.Left = 6.415F
        Me.txtTrustTax.Name = "txtTrustTax"
        Me.txtTrustTax.OutputFormat = resources.GetString("txtTrustTax.OutputFormat")
        Me.txtTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtTrustTax.Text = Nothing
        Me.txtTrustTax.Top = 0.0!
        Me.txtTrustTax.Width = 0.585F
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblDeedTax, Me.TextBox2, Me.Label3, Me.lblRecordingFees, Me.lblMortgageTax, Me.Label2, Me.Line2, Me.lblTrustTax})
        Me.GroupHeader1.DataField = "ePackageID"
        Me.GroupHeader1.Height = 0.282F
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.282F
        Me.Line2.Visible = False
        Me.Line2.Width = 7.031F
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 7.031F
        Me.Line2.Y1 = 0.282F
        Me.Line2.Y2 = 0.282F
        '
        'lblTrustTax
        '
        Me.lblTrustTax.Height = 0.282F
        Me.lblTrustTax.HyperLink = Nothing
        Me.lblTrustTax.Left = 6.415F
        Me.lblTrustTax.Name = "lblTrustTax"
        Me.lblTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.lblTrustTax.Text = "Public Trust Tax"
        Me.lblTrustTax.Top = 0.0!
        Me.lblTrustTax.Width = 0.5849996F
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.txtSubtotalRecordingFees, Me.txtSubtotalMortgageTax, Me.txtSubtotalDeedTax, Me.Line1, Me.txtSubtotalTrustTax})
        Me.GroupFooter1.Height = 0.198F
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1979167F
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.666F
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
        Me.Label1.Text = "Sub Total:"
        Me.Label1.Top = 0.0!
        Me.Label1.Visible = False
        Me.Label1.Width = 1.0!
        '
        'txtSubtotalRecordingFees
        '
        Me.txtSubtotalRecordingFees.DataField = "RecordingFees"
        Me.txtSubtotalRecordingFees.Height = 0.198F
        Me.txtSubtotalRecordingFees.Left = 4.855F
        Me.txtSubtotalRecordingFees.Name = "txtSubtotalRecordingFees"
        Me.txtSubtotalRecordingFees.OutputFormat = resources.GetString("txtSubtotalRecordingFees.OutputFormat")
        Me.txtSubtotalRecordingFees.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalRecordingFees.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalRecordingFees.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSubtotalRecordingFees.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSubtotalRecordingFees.Text = Nothing
        Me.txtSubtotalRecordingFees.Top = 0.0!
        Me.txtSubtotalRecordingFees.Width = 0.7189994F
        '
        'txtSubtotalMortgageTax
        '
        Me.txtSubtotalMortgageTax.DataField = "MortgageTax"
        Me.txtSubtotalMortgageTax.Height = 0.198F
        Me.txtSubtotalMortgageTax.Left = 5.574F
        Me.txtSubtotalMortgageTax.Name = "txtSubtotalMortgageTax"
        Me.txtSubtotalMortgageTax.OutputFormat = resources.GetString("txtSubtotalMortgageTax.OutputFormat")
        Me.txtSubtotalMortgageTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalMortgageTax.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalMortgageTax.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSubtotalMortgageTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSubtotalMortgageTax.Text = Nothing
        Me.txtSubtotalMortgageTax.Top = 0.0!
        Me.txtSubtotalMortgageTax.Width = 0.7059994F
        '
        'txtSubtotalDeedTax
        '
        Me.txtSubtotalDeedTax.DataField = "DeedTax"
        Me.txtSubtotalDeedTax.Height = 0.1979167F
        Me.txtSubtotalDeedTax.Left = 6.332F
        Me.txtSubtotalDeedTax.Name = "txtSubtotalDeedTax"
        Me.txtSubtotalDeedTax.OutputFormat = resources.GetString("txtSubtotalDeedTax.OutputFormat")
        Me.txtSubtotalDeedTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalDeedTax.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalDeedTax.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSubtotalDeedTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSubtotalDeedTax.Text = Nothing
        Me.txtSubtotalDeedTax.Top = 0.0!
        Me.txtSubtotalDeedTax.Width = 0.6460004F
        '
        'Line1
        '
        Me.Line1.Height = 0.0001666732F
        Me.Line1.Left = 4.803F
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Width = 2.196833F
        Me.Line1.X1 = 4.803F
        Me.Line1.X2 = 6.999833F
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0001666732F
        '
        'txtSubtotalTrustTax
        '
        Me.txtSubtotalTrustTax.DataField = "TrustTax"
        Me.txtSubtotalTrustTax.Height = 0.1979167F
        Me.txtSubtotalTrustTax.Left = 6.332F
        Me.txtSubtotalTrustTax.Name = "txtSubtotalTrustTax"
        Me.txtSubtotalTrustTax.OutputFormat = resources.GetString("txtSubtotalTrustTax.OutputFormat")
        Me.txtSubtotalTrustTax.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
        Me.txtSubtotalTrustTax.SummaryGroup = "GroupHeader1"
        Me.txtSubtotalTrustTax.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.txtSubtotalTrustTax.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtSubtotalTrustTax.Text = Nothing
        Me.txtSubtotalTrustTax.Top = 0.0!
        Me.txtSubtotalTrustTax.Width = 0.6679997F
        '
        'rptePackageDocumentDetails
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.031F
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalRecordingFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalMortgageTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalDeedTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubtotalTrustTax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtRecordingFees As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtDeedTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtMortgageTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDeedTax As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblMortgageTax As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblRecordingFees As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtSubtotalRecordingFees As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSubtotalMortgageTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSubtotalDeedTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents txtTrustTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblTrustTax As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtSubtotalTrustTax As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
