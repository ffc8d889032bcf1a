Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSales
    Inherits GrapeCity.ActiveReports.SectionReport

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptSales))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.txtDocNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtGrantor = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtGrantee = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRecDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtConsideration = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtInstrument = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtSubdiv = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtLot = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtBlk = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRge = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.txtJurisdiction = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInstrument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubdiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBlk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJurisdiction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblDate, Me.lblCriteria, Me.lblCountyName, Me.Label2, Me.Line, Me.Label1, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12})
        Me.PageHeader1.Height = 0.875!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'lblDate
        '
        Me.lblDate.Border.BottomColor = System.Drawing.Color.Black
        Me.lblDate.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDate.Border.LeftColor = System.Drawing.Color.Black
        Me.lblDate.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDate.Border.RightColor = System.Drawing.Color.Black
        Me.lblDate.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDate.Border.TopColor = System.Drawing.Color.Black
        Me.lblDate.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7.375!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "ddo-char-set: 0; text-align: right; font-size: 9.75pt; font-family: Tahoma; "
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.1875!
        Me.lblDate.Width = 2.5625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Border.BottomColor = System.Drawing.Color.Black
        Me.lblCriteria.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCriteria.Border.LeftColor = System.Drawing.Color.Black
        Me.lblCriteria.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCriteria.Border.RightColor = System.Drawing.Color.Black
        Me.lblCriteria.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCriteria.Border.TopColor = System.Drawing.Color.Black
        Me.lblCriteria.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "ddo-char-set: 0; font-size: 9.75pt; font-family: Tahoma; "
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.1875!
        Me.lblCriteria.Width = 6.9375!
        '
        'lblCountyName
        '
        Me.lblCountyName.Border.BottomColor = System.Drawing.Color.Black
        Me.lblCountyName.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCountyName.Border.LeftColor = System.Drawing.Color.Black
        Me.lblCountyName.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCountyName.Border.RightColor = System.Drawing.Color.Black
        Me.lblCountyName.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCountyName.Border.TopColor = System.Drawing.Color.Black
        Me.lblCountyName.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 7.375!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "ddo-char-set: 0; text-align: right; font-size: 9.75pt; font-family: Tahoma; "
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0.0!
        Me.lblCountyName.Width = 2.5625!
        '
        'Label2
        '
        Me.Label2.Border.BottomColor = System.Drawing.Color.Black
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.LeftColor = System.Drawing.Color.Black
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.RightColor = System.Drawing.Color.Black
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.TopColor = System.Drawing.Color.Black
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "ddo-char-set: 0; font-weight: bold; font-size: 12pt; font-family: Tahoma; "
        Me.Label2.Text = "Grantor/Grantee - Sales Report"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 2.9375!
        '
        'Line
        '
        Me.Line.Border.BottomColor = System.Drawing.Color.Black
        Me.Line.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.LeftColor = System.Drawing.Color.Black
        Me.Line.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.RightColor = System.Drawing.Color.Black
        Me.Line.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.TopColor = System.Drawing.Color.Black
        Me.Line.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0625!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.4375!
        Me.Line.Width = 9.875!
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 9.9375!
        Me.Line.Y1 = 0.4375!
        Me.Line.Y2 = 0.4375!
        '
        'Label1
        '
        Me.Label1.Border.BottomColor = System.Drawing.Color.Black
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.LeftColor = System.Drawing.Color.Black
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.RightColor = System.Drawing.Color.Black
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.TopColor = System.Drawing.Color.Black
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0625!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label1.Text = "Jurisdiction"
        Me.Label1.Top = 0.5!
        Me.Label1.Width = 0.75!
        '
        'Label3
        '
        Me.Label3.Border.BottomColor = System.Drawing.Color.Black
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.LeftColor = System.Drawing.Color.Black
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.RightColor = System.Drawing.Color.Black
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.TopColor = System.Drawing.Color.Black
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.1875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label3.Text = "Doc #"
        Me.Label3.Top = 0.6875!
        Me.Label3.Width = 0.5!
        '
        'Label4
        '
        Me.Label4.Border.BottomColor = System.Drawing.Color.Black
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.LeftColor = System.Drawing.Color.Black
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.RightColor = System.Drawing.Color.Black
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.TopColor = System.Drawing.Color.Black
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.875!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label4.Text = "Grantor (*More)"
        Me.Label4.Top = 0.6875!
        Me.Label4.Width = 1.25!
        '
        'Label5
        '
        Me.Label5.Border.BottomColor = System.Drawing.Color.Black
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.LeftColor = System.Drawing.Color.Black
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.RightColor = System.Drawing.Color.Black
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.TopColor = System.Drawing.Color.Black
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 2.375!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label5.Text = "Grantee (*More)"
        Me.Label5.Top = 0.6875!
        Me.Label5.Width = 1.3125!
        '
        'Label6
        '
        Me.Label6.Border.BottomColor = System.Drawing.Color.Black
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.LeftColor = System.Drawing.Color.Black
        Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.RightColor = System.Drawing.Color.Black
        Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.TopColor = System.Drawing.Color.Black
        Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 4.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label6.Text = "Record Date"
        Me.Label6.Top = 0.6875!
        Me.Label6.Width = 0.6875!
        '
        'Label7
        '
        Me.Label7.Border.BottomColor = System.Drawing.Color.Black
        Me.Label7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.LeftColor = System.Drawing.Color.Black
        Me.Label7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.RightColor = System.Drawing.Color.Black
        Me.Label7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.TopColor = System.Drawing.Color.Black
        Me.Label7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 4.75!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label7.Text = "Consideration"
        Me.Label7.Top = 0.6875!
        Me.Label7.Width = 0.75!
        '
        'Label8
        '
        Me.Label8.Border.BottomColor = System.Drawing.Color.Black
        Me.Label8.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Border.LeftColor = System.Drawing.Color.Black
        Me.Label8.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Border.RightColor = System.Drawing.Color.Black
        Me.Label8.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Border.TopColor = System.Drawing.Color.Black
        Me.Label8.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 5.5625!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label8.Text = "Instrument"
        Me.Label8.Top = 0.6875!
        Me.Label8.Width = 0.875!
        '
        'Label9
        '
        Me.Label9.Border.BottomColor = System.Drawing.Color.Black
        Me.Label9.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label9.Border.LeftColor = System.Drawing.Color.Black
        Me.Label9.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label9.Border.RightColor = System.Drawing.Color.Black
        Me.Label9.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label9.Border.TopColor = System.Drawing.Color.Black
        Me.Label9.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 6.6875!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label9.Text = "Subdiv (*More)"
        Me.Label9.Top = 0.6875!
        Me.Label9.Width = 1.0!
        '
        'Label10
        '
        Me.Label10.Border.BottomColor = System.Drawing.Color.Black
        Me.Label10.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label10.Border.LeftColor = System.Drawing.Color.Black
        Me.Label10.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label10.Border.RightColor = System.Drawing.Color.Black
        Me.Label10.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label10.Border.TopColor = System.Drawing.Color.Black
        Me.Label10.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 8.5!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label10.Text = "Lot/Sec"
        Me.Label10.Top = 0.6875!
        Me.Label10.Width = 0.4375!
        '
        'Label11
        '
        Me.Label11.Border.BottomColor = System.Drawing.Color.Black
        Me.Label11.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label11.Border.LeftColor = System.Drawing.Color.Black
        Me.Label11.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label11.Border.RightColor = System.Drawing.Color.Black
        Me.Label11.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label11.Border.TopColor = System.Drawing.Color.Black
        Me.Label11.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 9.0!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label11.Text = "Blk/Twp"
        Me.Label11.Top = 0.6875!
        Me.Label11.Width = 0.5!
        '
        'Label12
        '
        Me.Label12.Border.BottomColor = System.Drawing.Color.Black
        Me.Label12.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label12.Border.LeftColor = System.Drawing.Color.Black
        Me.Label12.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label12.Border.RightColor = System.Drawing.Color.Black
        Me.Label12.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label12.Border.TopColor = System.Drawing.Color.Black
        Me.Label12.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label12.Height = 0.1875!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 9.5625!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "ddo-char-set: 0; font-weight: bold; font-size: 6.75pt; font-family: Tahoma; "
        Me.Label12.Text = "Rge"
        Me.Label12.Top = 0.6875!
        Me.Label12.Width = 0.3125!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line1, Me.txtDocNumber, Me.txtGrantor, Me.txtGrantee, Me.txtRecDate, Me.txtConsideration, Me.txtInstrument, Me.txtSubdiv, Me.txtLot, Me.txtBlk, Me.txtRge})
        Me.Detail1.Height = 0.1354167!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'Line1
        '
        Me.Line1.Border.BottomColor = System.Drawing.Color.Black
        Me.Line1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.Border.LeftColor = System.Drawing.Color.Black
        Me.Line1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.Border.RightColor = System.Drawing.Color.Black
        Me.Line1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.Border.TopColor = System.Drawing.Color.Black
        Me.Line1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0625!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Visible = False
        Me.Line1.Width = 9.875!
        Me.Line1.X1 = 0.0625!
        Me.Line1.X2 = 9.9375!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'txtDocNumber
        '
        Me.txtDocNumber.Border.BottomColor = System.Drawing.Color.Black
        Me.txtDocNumber.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.Border.LeftColor = System.Drawing.Color.Black
        Me.txtDocNumber.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.Border.RightColor = System.Drawing.Color.Black
        Me.txtDocNumber.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.Border.TopColor = System.Drawing.Color.Black
        Me.txtDocNumber.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.CanGrow = False
        Me.txtDocNumber.DataField = "DocNumber"
        Me.txtDocNumber.Height = 0.125!
        Me.txtDocNumber.Left = 0.1875!
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtDocNumber.Text = Nothing
        Me.txtDocNumber.Top = 0.0!
        Me.txtDocNumber.Width = 0.625!
        '
        'txtGrantor
        '
        Me.txtGrantor.Border.BottomColor = System.Drawing.Color.Black
        Me.txtGrantor.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantor.Border.LeftColor = System.Drawing.Color.Black
        Me.txtGrantor.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantor.Border.RightColor = System.Drawing.Color.Black
        Me.txtGrantor.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantor.Border.TopColor = System.Drawing.Color.Black
        Me.txtGrantor.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantor.CanGrow = False
        Me.txtGrantor.DataField = "GrantorX"
        Me.txtGrantor.Height = 0.125!
        Me.txtGrantor.Left = 0.875!
        Me.txtGrantor.Name = "txtGrantor"
        Me.txtGrantor.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtGrantor.Text = Nothing
        Me.txtGrantor.Top = 0.0!
        Me.txtGrantor.Width = 1.4375!
        '
        'txtGrantee
        '
        Me.txtGrantee.Border.BottomColor = System.Drawing.Color.Black
        Me.txtGrantee.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantee.Border.LeftColor = System.Drawing.Color.Black
        Me.txtGrantee.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantee.Border.RightColor = System.Drawing.Color.Black
        Me.txtGrantee.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantee.Border.TopColor = System.Drawing.Color.Black
        Me.txtGrantee.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrantee.CanGrow = False
        Me.txtGrantee.DataField = "GranteeX"
        Me.txtGrantee.Height = 0.125!
        Me.txtGrantee.Left = 2.375!
        Me.txtGrantee.Name = "txtGrantee"
        Me.txtGrantee.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtGrantee.Text = Nothing
        Me.txtGrantee.Top = 0.0!
        Me.txtGrantee.Width = 1.438!
        '
        'txtRecDate
        '
        Me.txtRecDate.Border.BottomColor = System.Drawing.Color.Black
        Me.txtRecDate.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecDate.Border.LeftColor = System.Drawing.Color.Black
        Me.txtRecDate.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecDate.Border.RightColor = System.Drawing.Color.Black
        Me.txtRecDate.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecDate.Border.TopColor = System.Drawing.Color.Black
        Me.txtRecDate.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecDate.CanGrow = False
        Me.txtRecDate.DataField = "RecordDateTime"
        Me.txtRecDate.Height = 0.125!
        Me.txtRecDate.Left = 3.9375!
        Me.txtRecDate.Name = "txtRecDate"
        Me.txtRecDate.OutputFormat = resources.GetString("txtRecDate.OutputFormat")
        Me.txtRecDate.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtRecDate.Text = Nothing
        Me.txtRecDate.Top = 0.0!
        Me.txtRecDate.Width = 0.75!
        '
        'txtConsideration
        '
        Me.txtConsideration.Border.BottomColor = System.Drawing.Color.Black
        Me.txtConsideration.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtConsideration.Border.LeftColor = System.Drawing.Color.Black
        Me.txtConsideration.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtConsideration.Border.RightColor = System.Drawing.Color.Black
        Me.txtConsideration.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtConsideration.Border.TopColor = System.Drawing.Color.Black
        Me.txtConsideration.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtConsideration.CanGrow = False
        Me.txtConsideration.DataField = "Consideration"
        Me.txtConsideration.Height = 0.125!
        Me.txtConsideration.Left = 4.75!
        Me.txtConsideration.Name = "txtConsideration"
        Me.txtConsideration.OutputFormat = resources.GetString("txtConsideration.OutputFormat")
        Me.txtConsideration.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtConsideration.Text = Nothing
        Me.txtConsideration.Top = 0.0!
        Me.txtConsideration.Width = 0.75!
        '
        'txtInstrument
        '
        Me.txtInstrument.Border.BottomColor = System.Drawing.Color.Black
        Me.txtInstrument.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.Border.LeftColor = System.Drawing.Color.Black
        Me.txtInstrument.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.Border.RightColor = System.Drawing.Color.Black
        Me.txtInstrument.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.Border.TopColor = System.Drawing.Color.Black
        Me.txtInstrument.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.CanGrow = False
        Me.txtInstrument.DataField = "Instrument"
        Me.txtInstrument.Height = 0.125!
        Me.txtInstrument.Left = 5.5625!
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtInstrument.Text = Nothing
        Me.txtInstrument.Top = 0.0!
        Me.txtInstrument.Width = 1.063!
        '
        'txtSubdiv
        '
        Me.txtSubdiv.Border.BottomColor = System.Drawing.Color.Black
        Me.txtSubdiv.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubdiv.Border.LeftColor = System.Drawing.Color.Black
        Me.txtSubdiv.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubdiv.Border.RightColor = System.Drawing.Color.Black
        Me.txtSubdiv.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubdiv.Border.TopColor = System.Drawing.Color.Black
        Me.txtSubdiv.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubdiv.CanGrow = False
        Me.txtSubdiv.DataField = "SubdivX"
        Me.txtSubdiv.Height = 0.125!
        Me.txtSubdiv.Left = 6.6875!
        Me.txtSubdiv.Name = "txtSubdiv"
        Me.txtSubdiv.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtSubdiv.Text = Nothing
        Me.txtSubdiv.Top = 0.0!
        Me.txtSubdiv.Width = 1.75!
        '
        'txtLot
        '
        Me.txtLot.Border.BottomColor = System.Drawing.Color.Black
        Me.txtLot.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtLot.Border.LeftColor = System.Drawing.Color.Black
        Me.txtLot.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtLot.Border.RightColor = System.Drawing.Color.Black
        Me.txtLot.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtLot.Border.TopColor = System.Drawing.Color.Black
        Me.txtLot.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtLot.CanGrow = False
        Me.txtLot.DataField = "LotSec"
        Me.txtLot.Height = 0.125!
        Me.txtLot.Left = 8.5!
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtLot.Text = Nothing
        Me.txtLot.Top = 0.0!
        Me.txtLot.Width = 0.4375!
        '
        'txtBlk
        '
        Me.txtBlk.Border.BottomColor = System.Drawing.Color.Black
        Me.txtBlk.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtBlk.Border.LeftColor = System.Drawing.Color.Black
        Me.txtBlk.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtBlk.Border.RightColor = System.Drawing.Color.Black
        Me.txtBlk.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtBlk.Border.TopColor = System.Drawing.Color.Black
        Me.txtBlk.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtBlk.CanGrow = False
        Me.txtBlk.DataField = "BlkTown"
        Me.txtBlk.Height = 0.125!
        Me.txtBlk.Left = 9.0!
        Me.txtBlk.Name = "txtBlk"
        Me.txtBlk.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtBlk.Text = Nothing
        Me.txtBlk.Top = 0.0!
        Me.txtBlk.Width = 0.5625!
        '
        'txtRge
        '
        Me.txtRge.Border.BottomColor = System.Drawing.Color.Black
        Me.txtRge.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRge.Border.LeftColor = System.Drawing.Color.Black
        Me.txtRge.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRge.Border.RightColor = System.Drawing.Color.Black
        Me.txtRge.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRge.Border.TopColor = System.Drawing.Color.Black
        Me.txtRge.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRge.CanGrow = False
        Me.txtRge.DataField = "Range"
        Me.txtRge.Height = 0.125!
        Me.txtRge.Left = 9.625!
        Me.txtRge.Name = "txtRge"
        Me.txtRge.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtRge.Text = Nothing
        Me.txtRge.Top = 0.0!
        Me.txtRge.Width = 0.3125!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount})
        Me.PageFooter1.Height = 0.438!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtPageOf
        '
        Me.txtPageOf.Border.BottomColor = System.Drawing.Color.Black
        Me.txtPageOf.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPageOf.Border.LeftColor = System.Drawing.Color.Black
        Me.txtPageOf.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPageOf.Border.RightColor = System.Drawing.Color.Black
        Me.txtPageOf.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPageOf.Border.TopColor = System.Drawing.Color.Black
        Me.txtPageOf.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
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
        Me.txtPage.Border.BottomColor = System.Drawing.Color.Black
        Me.txtPage.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPage.Border.LeftColor = System.Drawing.Color.Black
        Me.txtPage.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPage.Border.RightColor = System.Drawing.Color.Black
        Me.txtPage.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPage.Border.TopColor = System.Drawing.Color.Black
        Me.txtPage.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.125!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "ddo-char-set: 0; font-size: 9.75pt; font-family: Tahoma; "
        Me.txtPage.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPage.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Border.BottomColor = System.Drawing.Color.Black
        Me.txtPageCount.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPageCount.Border.LeftColor = System.Drawing.Color.Black
        Me.txtPageCount.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPageCount.Border.RightColor = System.Drawing.Color.Black
        Me.txtPageCount.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPageCount.Border.TopColor = System.Drawing.Color.Black
        Me.txtPageCount.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "ddo-char-set: 0; font-size: 9.75pt; font-family: Tahoma; "
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtJurisdiction, Me.Line2})
        Me.GroupHeader1.DataField = "JurisdictionName"
        Me.GroupHeader1.Height = 0.125!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        '
        'txtJurisdiction
        '
        Me.txtJurisdiction.Border.BottomColor = System.Drawing.Color.Black
        Me.txtJurisdiction.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtJurisdiction.Border.LeftColor = System.Drawing.Color.Black
        Me.txtJurisdiction.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtJurisdiction.Border.RightColor = System.Drawing.Color.Black
        Me.txtJurisdiction.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtJurisdiction.Border.TopColor = System.Drawing.Color.Black
        Me.txtJurisdiction.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtJurisdiction.DataField = "JurisdictionName"
        Me.txtJurisdiction.Height = 0.125!
        Me.txtJurisdiction.Left = 0.0625!
        Me.txtJurisdiction.Name = "txtJurisdiction"
        Me.txtJurisdiction.Style = "ddo-char-set: 0; font-size: 6.75pt; font-family: Tahoma; "
        Me.txtJurisdiction.Text = Nothing
        Me.txtJurisdiction.Top = 0.0!
        Me.txtJurisdiction.Width = 2.0!
        '
        'Line2
        '
        Me.Line2.Border.BottomColor = System.Drawing.Color.Black
        Me.Line2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line2.Border.LeftColor = System.Drawing.Color.Black
        Me.Line2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line2.Border.RightColor = System.Drawing.Color.Black
        Me.Line2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line2.Border.TopColor = System.Drawing.Color.Black
        Me.Line2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0625!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 9.875!
        Me.Line2.X1 = 0.0625!
        Me.Line2.X2 = 9.9375!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.01041667!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptSales
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.0!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font" & _
                    "-size: 10pt; color: Black; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ", "Heading3", "Normal"))
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInstrument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubdiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBlk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtJurisdiction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents txtJurisdiction As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtGrantor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtGrantee As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtRecDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtConsideration As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtInstrument As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtSubdiv As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtLot As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtBlk As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtRge As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
