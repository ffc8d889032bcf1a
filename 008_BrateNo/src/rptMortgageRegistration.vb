Namespace BrateNo
Partial Public Class rptMortgageRegistration
    Inherits GrapeCity.ActiveReports.SectionReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptMortgageRegistration))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtCountyName = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtPhone = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtYear = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.txtMonth = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFees5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFees4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line28 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtFiledFeeReq = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtIndebtedness = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDiff3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDiff4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDiff5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDiff453 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtFiledOpt = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label16 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.HeritageTrustFeesLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.MortgageRegFeesLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtDiff453Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDiff5Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDiff4Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDiff3Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFees5Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFees4Total = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtIndebtednessTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFiledFeeReqTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtFiledOptTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line42 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line45 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtDateSubmitted = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtEmail = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtCertifiedBy = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtCountyCertified = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ReportHeader1 = New GrapeCity.ActiveReports.SectionReportModel.ReportHeader()
        Me.ReportFooter1 = New GrapeCity.ActiveReports.SectionReportModel.ReportFooter()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhone, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFees5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFees4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFiledFeeReq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndebtedness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff453, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFiledOpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HeritageTrustFeesLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MortgageRegFeesLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff453Total, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff5Total, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff4Total, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDiff3Total, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFees5Total, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFees4Total, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtIndebtednessTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFiledFeeReqTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFiledOptTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateSubmitted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCertifiedBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCountyCertified, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.01041698!
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Visible = False
        '
        'Label1
        '
        Me.Label1.Height = 0.25!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.125!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Times New Roman; font-size: 11.25pt; font-weight: bold; text-align: " &
    "center; ddo-char-set: 0"
        Me.Label1.Text = "Abstract of Mortgage Registrations and Fees"
        Me.Label1.Top = 0.104!
        Me.Label1.Width = 7.9375!
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.125!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Times New Roman; font-size: 8.25pt; font-style: italic; text-align:" &
    " center; ddo-char-set: 0"
        Me.Label2.Text = "Persuant to K.S.A. 79-3101 et seq."
        Me.Label2.Top = 0.354!
        Me.Label2.Width = 7.9375!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.125!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label3.Text = "To the Register of Deeds:  The Division of Property Valuation, State of Kansas, co" &
    "mpiles data relative to the Mortgage"
        Me.Label3.Top = 0.5415!
        Me.Label3.Width = 7.9375!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 0.125!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label4.Text = "Registration law and you are requested to complete the following document prior to " &
    "February 1 for the period beginning with"
        Me.Label4.Top = 0.729!
        Me.Label4.Width = 7.9375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.625!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.Label5.Text = "January 1 through December 31 of calendar year "
        Me.Label5.Top = 0.9165!
        Me.Label5.Width = 4.3125!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 2.6875!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label6.Text = "County Number and Name"
        Me.Label6.Top = 1.104!
        Me.Label6.Width = 1.375!
        '
        'txtCountyName
        '
        Me.txtCountyName.Height = 0.1875!
        Me.txtCountyName.Left = 4.0625!
        Me.txtCountyName.Name = "txtCountyName"
        Me.txtCountyName.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-al" &
    "ign: top; ddo-char-set: 0"
        Me.txtCountyName.Text = Nothing
        Me.txtCountyName.Top = 1.0735!
        Me.txtCountyName.Width = 1.0!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 5.0625!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.Label7.Text = "Telephone Number"
        Me.Label7.Top = 1.104!
        Me.Label7.Width = 1.0!
        '
        'txtPhone
        '
        Me.txtPhone.Height = 0.1875!
        Me.txtPhone.Left = 6.1245!
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; vertical-alig" &
    "n: top; ddo-char-set: 0"
        Me.txtPhone.Text = Nothing
        Me.txtPhone.Top = 1.0735!
        Me.txtPhone.Width = 1.0!
        '
        'txtYear
        '
        Me.txtYear.Height = 0.1875!
        Me.txtYear.Left = 4.9995!
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: top; ddo-char-set: 0"
        Me.txtYear.Text = Nothing
        Me.txtYear.Top = 0.8865!
        Me.txtYear.Width = 0.9375!
        '
        'Line17
        '
        Me.Line17.Height = 0.0!
        Me.Line17.Left = 5.0625!
        Me.Line17.LineWeight = 1.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 1.0415!
        Me.Line17.Width = 0.9375!
        Me.Line17.X1 = 5.0625!
        Me.Line17.X2 = 6.0!
        Me.Line17.Y1 = 1.0415!
        Me.Line17.Y2 = 1.0415!
        '
        'Line18
        '
        Me.Line18.Height = 0.0!
        Me.Line18.Left = 4.0635!
        Me.Line18.LineWeight = 1.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 1.261!
        Me.Line18.Width = 0.875!
        Me.Line18.X1 = 4.0635!
        Me.Line18.X2 = 4.9385!
        Me.Line18.Y1 = 1.261!
        Me.Line18.Y2 = 1.261!
        '
        'Line19
        '
        Me.Line19.Height = 0.0!
        Me.Line19.Left = 6.126!
        Me.Line19.LineWeight = 1.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 1.261!
        Me.Line19.Width = 1.0!
        Me.Line19.X1 = 6.126!
        Me.Line19.X2 = 7.126!
        Me.Line19.Y1 = 1.261!
        Me.Line19.Y2 = 1.261!
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtMonth, Me.txtFees5, Me.txtFees4, Me.Line20, Me.Line24, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.Line30, Me.Line31, Me.Line32, Me.Line33, Me.Line34, Me.txtFiledFeeReq, Me.txtIndebtedness, Me.txtDiff3, Me.txtDiff4, Me.txtDiff5, Me.txtDiff453, Me.Line49, Me.txtFiledOpt})
        Me.Detail1.Height = 0.1875!
        Me.Detail1.Name = "Detail1"
        '
        'txtMonth
        '
        Me.txtMonth.CanGrow = False
        Me.txtMonth.DataField = "RecordMonth"
        Me.txtMonth.Height = 0.1875!
        Me.txtMonth.Left = 0.125!
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtMonth.Text = Nothing
        Me.txtMonth.Top = 0.0!
        Me.txtMonth.Width = 0.5625!
        '
        'txtFees5
        '
        Me.txtFees5.DataField = "HeritageTrust"
        Me.txtFees5.Height = 0.1875!
        Me.txtFees5.Left = 4.687!
        Me.txtFees5.Name = "txtFees5"
        Me.txtFees5.OutputFormat = resources.GetString("txtFees5.OutputFormat")
        Me.txtFees5.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.txtFees5.Text = Nothing
        Me.txtFees5.Top = 0.0!
        Me.txtFees5.Width = 0.8750005!
        '
        'txtFees4
        '
        Me.txtFees4.CanGrow = False
        Me.txtFees4.DataField = "Col4FeesCollected"
        Me.txtFees4.Height = 0.1875!
        Me.txtFees4.Left = 3.312!
        Me.txtFees4.Name = "txtFees4"
        Me.txtFees4.OutputFormat = resources.GetString("txtFees4.OutputFormat")
        Me.txtFees4.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.txtFees4.Text = Nothing
        Me.txtFees4.Top = 0.0!
        Me.txtFees4.Width = 1.26!
        '
        'Line20
        '
        Me.Line20.Height = 0.1875!
        Me.Line20.Left = 8.9375!
        Me.Line20.LineWeight = 1.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0.0!
        Me.Line20.Width = 0.0!
        Me.Line20.X1 = 8.9375!
        Me.Line20.X2 = 8.9375!
        Me.Line20.Y1 = 0.0!
        Me.Line20.Y2 = 0.1875!
        '
        'Line24
        '
        Me.Line24.Height = 0.1875!
        Me.Line24.Left = 8.4375!
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 0.0!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 8.4375!
        Me.Line24.X2 = 8.4375!
        Me.Line24.Y1 = 0.0!
        Me.Line24.Y2 = 0.1875!
        '
        'Line25
        '
        Me.Line25.Height = 0.1875!
        Me.Line25.Left = 8.0!
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0.0!
        Me.Line25.Width = 0.0!
        Me.Line25.X1 = 8.0!
        Me.Line25.X2 = 8.0!
        Me.Line25.Y1 = 0.0!
        Me.Line25.Y2 = 0.1875!
        '
        'Line26
        '
        Me.Line26.Height = 0.1875!
        Me.Line26.Left = 7.5625!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0.0!
        Me.Line26.Width = 0.0!
        Me.Line26.X1 = 7.5625!
        Me.Line26.X2 = 7.5625!
        Me.Line26.Y1 = 0.0!
        Me.Line26.Y2 = 0.1875!
        '
        'Line27
        '
        Me.Line27.Height = 0.1875!
        Me.Line27.Left = 7.0625!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 0.0!
        Me.Line27.Width = 0.0!
        Me.Line27.X1 = 7.0625!
        Me.Line27.X2 = 7.0625!
        Me.Line27.Y1 = 0.0!
        Me.Line27.Y2 = 0.1875!
        '
        'Line28
        '
        Me.Line28.Height = 0.1875!
        Me.Line28.Left = 5.625!
        Me.Line28.LineWeight = 1.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 0.0!
        Me.Line28.Width = 0.0!
        Me.Line28.X1 = 5.625!
        Me.Line28.X2 = 5.625!
        Me.Line28.Y1 = 0.0!
        Me.Line28.Y2 = 0.1875!
        '
        'Line29
        '
        Me.Line29.Height = 0.1875!
        Me.Line29.Left = 4.625!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 0.0!
        Me.Line29.Width = 0.0!
        Me.Line29.X1 = 4.625!
        Me.Line29.X2 = 4.625!
        Me.Line29.Y1 = 0.0!
        Me.Line29.Y2 = 0.1875!
        '
        'Line30
        '
        Me.Line30.Height = 0.1875!
        Me.Line30.Left = 3.252!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0.0!
        Me.Line30.Width = 0.0!
        Me.Line30.X1 = 3.252!
        Me.Line30.X2 = 3.252!
        Me.Line30.Y1 = 0.0!
        Me.Line30.Y2 = 0.1875!
        '
        'Line31
        '
        Me.Line31.Height = 0.1875!
        Me.Line31.Left = 0.0625!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 0.0!
        Me.Line31.Width = 0.0!
        Me.Line31.X1 = 0.0625!
        Me.Line31.X2 = 0.0625!
        Me.Line31.Y1 = 0.0!
        Me.Line31.Y2 = 0.1875!
        '
        'Line32
        '
        Me.Line32.Height = 0.1875!
        Me.Line32.Left = 0.6875!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 0.0!
        Me.Line32.Width = 0.0!
        Me.Line32.X1 = 0.6875!
        Me.Line32.X2 = 0.6875!
        Me.Line32.Y1 = 0.0!
        Me.Line32.Y2 = 0.1875!
        '
        'Line33
        '
        Me.Line33.Height = 0.1875!
        Me.Line33.Left = 1.375!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 0.0!
        Me.Line33.Width = 0.0!
        Me.Line33.X1 = 1.375!
        Me.Line33.X2 = 1.375!
        Me.Line33.Y1 = 0.0!
        Me.Line33.Y2 = 0.1875!
        '
        'Line34
        '
        Me.Line34.Height = 0.1875!
        Me.Line34.Left = 2.0625!
        Me.Line34.LineWeight = 1.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 0.0!
        Me.Line34.Width = 0.0!
        Me.Line34.X1 = 2.0625!
        Me.Line34.X2 = 2.0625!
        Me.Line34.Y1 = 0.0!
        Me.Line34.Y2 = 0.1875!
        '
        'txtFiledFeeReq
        '
        Me.txtFiledFeeReq.DataField = "NumberFiledReqFee"
        Me.txtFiledFeeReq.Height = 0.1875!
        Me.txtFiledFeeReq.Left = 1.438!
        Me.txtFiledFeeReq.Name = "txtFiledFeeReq"
        Me.txtFiledFeeReq.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtFiledFeeReq.Text = Nothing
        Me.txtFiledFeeReq.Top = 0.0!
        Me.txtFiledFeeReq.Width = 0.5630001!
        '
        'txtIndebtedness
        '
        Me.txtIndebtedness.CanGrow = False
        Me.txtIndebtedness.DataField = "Indebtedness"
        Me.txtIndebtedness.Height = 0.1875!
        Me.txtIndebtedness.Left = 2.125!
        Me.txtIndebtedness.Name = "txtIndebtedness"
        Me.txtIndebtedness.OutputFormat = resources.GetString("txtIndebtedness.OutputFormat")
        Me.txtIndebtedness.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtIndebtedness.Text = Nothing
        Me.txtIndebtedness.Top = 0.0!
        Me.txtIndebtedness.Width = 1.073!
        '
        'txtDiff3
        '
        Me.txtDiff3.CanGrow = False
        Me.txtDiff3.Height = 0.1875!
        Me.txtDiff3.Left = 7.1875!
        Me.txtDiff3.Name = "txtDiff3"
        Me.txtDiff3.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.txtDiff3.Text = Nothing
        Me.txtDiff3.Top = 0.0!
        Me.txtDiff3.Width = 0.3125!
        '
        'txtDiff4
        '
        Me.txtDiff4.CanGrow = False
        Me.txtDiff4.Height = 0.1875!
        Me.txtDiff4.Left = 7.625!
        Me.txtDiff4.Name = "txtDiff4"
        Me.txtDiff4.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.txtDiff4.Text = Nothing
        Me.txtDiff4.Top = 0.0!
        Me.txtDiff4.Width = 0.3125!
        '
        'txtDiff5
        '
        Me.txtDiff5.CanGrow = False
        Me.txtDiff5.Height = 0.1875!
        Me.txtDiff5.Left = 8.0625!
        Me.txtDiff5.Name = "txtDiff5"
        Me.txtDiff5.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.txtDiff5.Text = Nothing
        Me.txtDiff5.Top = 0.0!
        Me.txtDiff5.Width = 0.3125!
        '
        'txtDiff453
        '
        Me.txtDiff453.CanGrow = False
        Me.txtDiff453.Height = 0.1875!
        Me.txtDiff453.Left = 8.5!
        Me.txtDiff453.Name = "txtDiff453"
        Me.txtDiff453.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.txtDiff453.Text = Nothing
        Me.txtDiff453.Top = 0.0!
        Me.txtDiff453.Width = 0.375!
        '
        'Line49
        '
        Me.Line49.Height = 0.0!
        Me.Line49.Left = 0.0625!
        Me.Line49.LineWeight = 1.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0.1875!
        Me.Line49.Width = 8.875!
        Me.Line49.X1 = 0.0625!
        Me.Line49.X2 = 8.9375!
        Me.Line49.Y1 = 0.1875!
        Me.Line49.Y2 = 0.1875!
        '
        'txtFiledOpt
        '
        Me.txtFiledOpt.CanGrow = False
        Me.txtFiledOpt.DataField = "NumberFiled"
        Me.txtFiledOpt.Height = 0.1875!
        Me.txtFiledOpt.Left = 0.7500001!
        Me.txtFiledOpt.Name = "txtFiledOpt"
        Me.txtFiledOpt.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set:" &
    " 0"
        Me.txtFiledOpt.Text = Nothing
        Me.txtFiledOpt.Top = 0.0!
        Me.txtFiledOpt.Width = 0.562!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 7.251!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.0635!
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
        Me.txtPageCount.Left = 2.5635!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0009999983!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label13, Me.Label42, Me.Label12, Me.Label11, Me.Label20, Me.Shape1, Me.Label44, Me.Label32, Me.Label31, Me.Label30, Me.Label29, Me.Label28, Me.Label27, Me.Label26, Me.Label25, Me.Label24, Me.Label23, Me.Label22, Me.Label21, Me.Label19, Me.Label16, Me.Label15, Me.Label17, Me.Label14, Me.HeritageTrustFeesLabel, Me.MortgageRegFeesLabel, Me.Label10, Me.Label9, Me.Line3, Me.Line4, Me.Line5, Me.Label8, Me.Line1, Me.Line2, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line21, Me.Line22, Me.Line23})
        Me.GroupHeader1.Height = 1.945945!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label13
        '
        Me.Label13.Height = 0.3124999!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 4.625!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label13.Text = "Do not include this amount in column 5."
        Me.Label13.Top = 1.439!
        Me.Label13.Width = 1.0!
        '
        'Label42
        '
        Me.Label42.Height = 0.3124999!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 3.25!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label42.Text = "Do not include this amount in column 5."
        Me.Label42.Top = 1.438!
        Me.Label42.Width = 1.375!
        '
        'Label12
        '
        Me.Label12.Height = 1.146!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 5.625!
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New GrapeCity.ActiveReports.PaddingEx(1, 0, 0, 0)
        Me.Label12.Style = "font-family: Times New Roman; font-size: 7pt; text-align: left; vertical-align: bo" &
    "ttom; ddo-char-set: 0"
        Me.Label12.Text = resources.GetString("Label12.Text")
        Me.Label12.Top = 0.604!
        Me.Label12.Width = 1.437999!
        '
        'Label11
        '
        Me.Label11.Height = 0.218!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 5.626!
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New GrapeCity.ActiveReports.PaddingEx(1, 0, 0, 0)
        Me.Label11.Style = "font-family: Times New Roman; font-size: 7pt; font-weight: bold; text-align: left;" &
    " vertical-align: bottom; ddo-char-set: 0"
        Me.Label11.Text = "Please include the fees collected for these in this column:"
        Me.Label11.Top = 0.395!
        Me.Label11.Width = 1.437!
        '
        'Label20
        '
        Me.Label20.Height = 1.0!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 4.627!
        Me.Label20.Name = "Label20"
        Me.Label20.Padding = New GrapeCity.ActiveReports.PaddingEx(0, 0, 1, 0)
        Me.Label20.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: c" &
    "enter; vertical-align: bottom; ddo-char-set: 0"
        Me.Label20.Text = "Heritage Trust Fund fees collected pursuant to K.S.A. 79-3107b as revised by 2014 " &
    "HB 2643 (include total amount collected). "
        Me.Label20.Top = 0.375!
        Me.Label20.Width = 0.9979997!
        '
        'Shape1
        '
        Me.Shape1.BackColor = System.Drawing.Color.LightGray
        Me.Shape1.Height = 1.0!
        Me.Shape1.Left = 7.063499!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!, Nothing, Nothing, Nothing, Nothing)
        Me.Shape1.Top = 0.7500001!
        Me.Shape1.Width = 1.875!
        '
        'Label44
        '
        Me.Label44.Height = 0.1875!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 8.626!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label44.Text = "3"
        Me.Label44.Top = 1.5625!
        Me.Label44.Width = 0.125!
        '
        'Label32
        '
        Me.Label32.Height = 0.1875!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 7.0625!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label32.Text = "PVD Office Use Only"
        Me.Label32.Top = 0.1875!
        Me.Label32.Width = 1.875!
        '
        'Label31
        '
        Me.Label31.Height = 0.625!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 8.4385!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label31.Text = "Diff. Col.4+5-"
        Me.Label31.Top = 1.0!
        Me.Label31.Width = 0.5!
        '
        'Label30
        '
        Me.Label30.Height = 0.375!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 8.000999!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label30.Text = "Diff. Col. 5"
        Me.Label30.Top = 1.375!
        Me.Label30.Width = 0.4375!
        '
        'Label29
        '
        Me.Label29.Height = 0.375!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 7.563499!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label29.Text = "Diff. Col. 4"
        Me.Label29.Top = 1.375!
        Me.Label29.Width = 0.4375!
        '
        'Label28
        '
        Me.Label28.Height = 0.375!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 7.125999!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label28.Text = "Diff. Col. 3"
        Me.Label28.Top = 1.375!
        Me.Label28.Width = 0.4375!
        '
        'Label27
        '
        Me.Label27.Height = 0.1875!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 3.312!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-family: Times New Roman; font-size: 9pt; text-align: center; vertical-align:" &
    " bottom; ddo-char-set: 0"
        Me.Label27.Text = "Apportionment of fees collected."
        Me.Label27.Top = 0.0!
        Me.Label27.Width = 3.813!
        '
        'Label26
        '
        Me.Label26.Height = 0.1875!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 6.0!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label26.Text = "5"
        Me.Label26.Top = 0.1875!
        Me.Label26.Width = 1.0!
        '
        'Label25
        '
        Me.Label25.Height = 0.1875!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 4.625!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label25.Text = "4"
        Me.Label25.Top = 0.1875!
        Me.Label25.Width = 1.375!
        '
        'Label24
        '
        Me.Label24.Height = 0.1875!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 3.3125!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label24.Text = "3"
        Me.Label24.Top = 0.1875!
        Me.Label24.Width = 1.1875!
        '
        'Label23
        '
        Me.Label23.Height = 0.1875!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 2.0625!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label23.Text = "2"
        Me.Label23.Top = 0.1875!
        Me.Label23.Width = 1.1875!
        '
        'Label22
        '
        Me.Label22.Height = 0.1875!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 1.4375!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label22.Text = "1b"
        Me.Label22.Top = 0.1875!
        Me.Label22.Width = 0.625!
        '
        'Label21
        '
        Me.Label21.Height = 0.1875!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0.6875!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label21.Text = "1a"
        Me.Label21.Top = 0.1875!
        Me.Label21.Width = 0.625!
        '
        'Label19
        '
        Me.Label19.Height = 0.688!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 3.25!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: c" &
    "enter; vertical-align: bottom; ddo-char-set: 0"
        Me.Label19.Text = "Mortgage Registration Fees collected pursuant to " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "K.S.A. 79-3102 as revised by 2014 HB 2643.  "
        Me.Label19.Top = 0.687!
        Me.Label19.Width = 1.375!
        '
        'Label16
        '
        Me.Label16.Height = 0.375!
        Me.Label16.HyperLink = Nothing
        Me.Label16.Left = 1.4385!
        Me.Label16.Name = "Label16"
        Me.Label16.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; text-align: c" &
    "enter; vertical-align: bottom; ddo-char-set: 0"
        Me.Label16.Text = "requiring a fee"
        Me.Label16.Top = 1.375!
        Me.Label16.Width = 0.5625!
        '
        'Label15
        '
        Me.Label15.Height = 0.6875!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 1.4385!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label15.Text = "RE Mtgs filed for record in this County"
        Me.Label15.Top = 0.8125001!
        Me.Label15.Width = 0.5625!
        '
        'Label17
        '
        Me.Label17.Height = 0.9375!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 2.0635!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label17.Text = "Indebtedness of  Kansas property from Real Estate Mortgages filed for record in th" &
    "is County as noted in column 1b."
        Me.Label17.Top = 0.8125001!
        Me.Label17.Width = 1.1875!
        '
        'Label14
        '
        Me.Label14.Height = 1.0!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.6884999!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-ali" &
    "gn: bottom; ddo-char-set: 0"
        Me.Label14.Text = "Number of All Real Estate Mortgages filed for record in this  County"
        Me.Label14.Top = 0.7500001!
        Me.Label14.Width = 0.625!
        '
        'HeritageTrustFeesLabel
        '
        Me.HeritageTrustFeesLabel.Height = 0.1875!
        Me.HeritageTrustFeesLabel.HyperLink = Nothing
        Me.HeritageTrustFeesLabel.Left = 4.627!
        Me.HeritageTrustFeesLabel.Name = "HeritageTrustFeesLabel"
        Me.HeritageTrustFeesLabel.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-se" &
    "t: 0"
        Me.HeritageTrustFeesLabel.Text = "$1 per page"
        Me.HeritageTrustFeesLabel.Top = 1.75!
        Me.HeritageTrustFeesLabel.Width = 0.9990001!
        '
        'MortgageRegFeesLabel
        '
        Me.MortgageRegFeesLabel.Height = 0.1875!
        Me.MortgageRegFeesLabel.HyperLink = Nothing
        Me.MortgageRegFeesLabel.Left = 3.252!
        Me.MortgageRegFeesLabel.Name = "MortgageRegFeesLabel"
        Me.MortgageRegFeesLabel.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-s" &
    "et: 0"
        Me.MortgageRegFeesLabel.Text = "0.20%"
        Me.MortgageRegFeesLabel.Top = 1.751!
        Me.MortgageRegFeesLabel.Width = 1.375!
        '
        'Label10
        '
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 1.4385!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label10.Text = "(Required)"
        Me.Label10.Top = 1.75!
        Me.Label10.Width = 0.5625!
        '
        'Label9
        '
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.6884999!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; ddo-char-set" &
    ": 0"
        Me.Label9.Text = "(Optional)"
        Me.Label9.Top = 1.75!
        Me.Label9.Width = 0.625!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 0.0625!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.375!
        Me.Line3.Width = 8.875!
        Me.Line3.X1 = 0.0625!
        Me.Line3.X2 = 8.9375!
        Me.Line3.Y1 = 0.375!
        Me.Line3.Y2 = 0.375!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 0.0625!
        Me.Line4.LineWeight = 1.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.1875!
        Me.Line4.Width = 8.875!
        Me.Line4.X1 = 0.0625!
        Me.Line4.X2 = 8.9375!
        Me.Line4.Y1 = 0.1875!
        Me.Line4.Y2 = 0.1875!
        '
        'Line5
        '
        Me.Line5.Height = 0.0!
        Me.Line5.Left = 3.252!
        Me.Line5.LineWeight = 1.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.0!
        Me.Line5.Width = 3.8105!
        Me.Line5.X1 = 3.252!
        Me.Line5.X2 = 7.0625!
        Me.Line5.Y1 = 0.0!
        Me.Line5.Y2 = 0.0!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.1259999!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label8.Text = "MONTH"
        Me.Label8.Top = 1.75!
        Me.Label8.Width = 0.5625!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0634999!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 1.9375!
        Me.Line1.Width = 8.875001!
        Me.Line1.X1 = 0.0634999!
        Me.Line1.X2 = 8.9385!
        Me.Line1.Y1 = 1.9375!
        Me.Line1.Y2 = 1.9375!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0634999!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 1.75!
        Me.Line2.Width = 8.875001!
        Me.Line2.X1 = 0.0634999!
        Me.Line2.X2 = 8.9385!
        Me.Line2.Y1 = 1.75!
        Me.Line2.Y2 = 1.75!
        '
        'Line6
        '
        Me.Line6.Height = 1.7505!
        Me.Line6.Left = 4.625!
        Me.Line6.LineWeight = 1.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.187!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 4.625!
        Me.Line6.X2 = 4.625!
        Me.Line6.Y1 = 0.187!
        Me.Line6.Y2 = 1.9375!
        '
        'Line7
        '
        Me.Line7.Height = 1.9375!
        Me.Line7.Left = 7.063!
        Me.Line7.LineWeight = 1.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.0!
        Me.Line7.Width = 0.0004987717!
        Me.Line7.X1 = 7.063!
        Me.Line7.X2 = 7.063499!
        Me.Line7.Y1 = 0.0!
        Me.Line7.Y2 = 1.9375!
        '
        'Line8
        '
        Me.Line8.Height = 1.752!
        Me.Line8.Left = 5.625!
        Me.Line8.LineWeight = 1.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.187!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 5.625!
        Me.Line8.X2 = 5.625!
        Me.Line8.Y1 = 0.187!
        Me.Line8.Y2 = 1.939!
        '
        'Line9
        '
        Me.Line9.Height = 1.9375!
        Me.Line9.Left = 3.251!
        Me.Line9.LineWeight = 1.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.0!
        Me.Line9.Width = 0.00150013!
        Me.Line9.X1 = 3.251!
        Me.Line9.X2 = 3.2525!
        Me.Line9.Y1 = 0.0!
        Me.Line9.Y2 = 1.9375!
        '
        'Line10
        '
        Me.Line10.Height = 1.7505!
        Me.Line10.Left = 2.062!
        Me.Line10.LineWeight = 1.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.187!
        Me.Line10.Width = 0.001499891!
        Me.Line10.X1 = 2.062!
        Me.Line10.X2 = 2.0635!
        Me.Line10.Y1 = 0.187!
        Me.Line10.Y2 = 1.9375!
        '
        'Line11
        '
        Me.Line11.Height = 1.7505!
        Me.Line11.Left = 1.375!
        Me.Line11.LineWeight = 1.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.187!
        Me.Line11.Width = 0.001000047!
        Me.Line11.X1 = 1.375!
        Me.Line11.X2 = 1.376!
        Me.Line11.Y1 = 0.187!
        Me.Line11.Y2 = 1.9375!
        '
        'Line12
        '
        Me.Line12.Height = 1.7505!
        Me.Line12.Left = 0.688!
        Me.Line12.LineWeight = 1.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.187!
        Me.Line12.Width = 0.0004999042!
        Me.Line12.X1 = 0.688!
        Me.Line12.X2 = 0.6884999!
        Me.Line12.Y1 = 0.187!
        Me.Line12.Y2 = 1.9375!
        '
        'Line13
        '
        Me.Line13.Height = 1.7495!
        Me.Line13.Left = 0.062!
        Me.Line13.LineWeight = 1.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.1875!
        Me.Line13.Width = 0.000500001!
        Me.Line13.X1 = 0.0625!
        Me.Line13.X2 = 0.062!
        Me.Line13.Y1 = 0.1875!
        Me.Line13.Y2 = 1.937!
        '
        'Line14
        '
        Me.Line14.Height = 1.7495!
        Me.Line14.Left = 8.937!
        Me.Line14.LineWeight = 1.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.1875!
        Me.Line14.Width = 0.0004997253!
        Me.Line14.X1 = 8.9375!
        Me.Line14.X2 = 8.937!
        Me.Line14.Y1 = 0.1875!
        Me.Line14.Y2 = 1.937!
        '
        'Line21
        '
        Me.Line21.Height = 1.1875!
        Me.Line21.Left = 8.4385!
        Me.Line21.LineWeight = 1.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0.7500001!
        Me.Line21.Width = 0.0004997253!
        Me.Line21.X1 = 8.439!
        Me.Line21.X2 = 8.4385!
        Me.Line21.Y1 = 0.7500001!
        Me.Line21.Y2 = 1.9375!
        '
        'Line22
        '
        Me.Line22.Height = 1.1875!
        Me.Line22.Left = 8.000999!
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0.7500001!
        Me.Line22.Width = 9.536743E-07!
        Me.Line22.X1 = 8.000999!
        Me.Line22.X2 = 8.001!
        Me.Line22.Y1 = 1.9375!
        Me.Line22.Y2 = 0.7500001!
        '
        'Line23
        '
        Me.Line23.Height = 1.1875!
        Me.Line23.Left = 7.562!
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0.7500001!
        Me.Line23.Width = 0.001499176!
        Me.Line23.X1 = 7.563499!
        Me.Line23.X2 = 7.562!
        Me.Line23.Y1 = 1.9375!
        Me.Line23.Y2 = 0.7500001!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label38, Me.Label41, Me.Label39, Me.txtDiff453Total, Me.txtDiff5Total, Me.txtDiff4Total, Me.txtDiff3Total, Me.txtFees5Total, Me.txtFees4Total, Me.txtIndebtednessTotal, Me.txtFiledFeeReqTotal, Me.txtFiledOptTotal, Me.Line35, Me.Line36, Me.Line37, Me.Line39, Me.Line40, Me.Line41, Me.Line42, Me.Line43, Me.Line44, Me.Line45, Me.Line46, Me.Line47, Me.Line48, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.txtDateSubmitted, Me.Line15, Me.Label37, Me.txtEmail, Me.txtCertifiedBy, Me.txtCountyCertified, Me.Label40, Me.Line16})
        Me.GroupFooter1.Height = 1.583334!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label38
        '
        Me.Label38.Height = 0.1875!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 0.125!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set:" &
    " 0"
        Me.Label38.Text = "TOTALS"
        Me.Label38.Top = 0.0!
        Me.Label38.Width = 0.5625!
        '
        'Label41
        '
        Me.Label41.Height = 0.1875!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 4.625!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label41.Text = "County"
        Me.Label41.Top = 1.375!
        Me.Label41.Width = 0.9375!
        '
        'Label39
        '
        Me.Label39.Height = 0.1875!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 4.8125!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label39.Text = "Certification Date"
        Me.Label39.Top = 1.0!
        Me.Label39.Width = 1.1875!
        '
        'txtDiff453Total
        '
        Me.txtDiff453Total.CanGrow = False
        Me.txtDiff453Total.Height = 0.1875!
        Me.txtDiff453Total.Left = 8.5!
        Me.txtDiff453Total.Name = "txtDiff453Total"
        Me.txtDiff453Total.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtDiff453Total.Text = Nothing
        Me.txtDiff453Total.Top = 0.0!
        Me.txtDiff453Total.Width = 0.3125!
        '
        'txtDiff5Total
        '
        Me.txtDiff5Total.CanGrow = False
        Me.txtDiff5Total.Height = 0.1875!
        Me.txtDiff5Total.Left = 8.0625!
        Me.txtDiff5Total.Name = "txtDiff5Total"
        Me.txtDiff5Total.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtDiff5Total.Text = Nothing
        Me.txtDiff5Total.Top = 0.0!
        Me.txtDiff5Total.Width = 0.625!
        '
        'txtDiff4Total
        '
        Me.txtDiff4Total.CanGrow = False
        Me.txtDiff4Total.Height = 0.1875!
        Me.txtDiff4Total.Left = 7.625!
        Me.txtDiff4Total.Name = "txtDiff4Total"
        Me.txtDiff4Total.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtDiff4Total.Text = Nothing
        Me.txtDiff4Total.Top = 0.0!
        Me.txtDiff4Total.Width = 0.3125!
        '
        'txtDiff3Total
        '
        Me.txtDiff3Total.CanGrow = False
        Me.txtDiff3Total.Height = 0.1875!
        Me.txtDiff3Total.Left = 7.1875!
        Me.txtDiff3Total.Name = "txtDiff3Total"
        Me.txtDiff3Total.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtDiff3Total.Text = Nothing
        Me.txtDiff3Total.Top = 0.0!
        Me.txtDiff3Total.Width = 0.3125!
        '
        'txtFees5Total
        '
        Me.txtFees5Total.CanGrow = False
        Me.txtFees5Total.DataField = "HeritageTrust"
        Me.txtFees5Total.Height = 0.1875!
        Me.txtFees5Total.Left = 4.687!
        Me.txtFees5Total.Name = "txtFees5Total"
        Me.txtFees5Total.OutputFormat = resources.GetString("txtFees5Total.OutputFormat")
        Me.txtFees5Total.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtFees5Total.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtFees5Total.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtFees5Total.Text = Nothing
        Me.txtFees5Total.Top = 0.0!
        Me.txtFees5Total.Width = 0.8750005!
        '
        'txtFees4Total
        '
        Me.txtFees4Total.DataField = "Col4FeesCollected"
        Me.txtFees4Total.Height = 0.1875!
        Me.txtFees4Total.Left = 3.312!
        Me.txtFees4Total.Name = "txtFees4Total"
        Me.txtFees4Total.OutputFormat = resources.GetString("txtFees4Total.OutputFormat")
        Me.txtFees4Total.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtFees4Total.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtFees4Total.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtFees4Total.Text = Nothing
        Me.txtFees4Total.Top = 0.0!
        Me.txtFees4Total.Width = 1.26!
        '
        'txtIndebtednessTotal
        '
        Me.txtIndebtednessTotal.CanGrow = False
        Me.txtIndebtednessTotal.DataField = "Indebtedness"
        Me.txtIndebtednessTotal.Height = 0.1875!
        Me.txtIndebtednessTotal.Left = 2.125!
        Me.txtIndebtednessTotal.Name = "txtIndebtednessTotal"
        Me.txtIndebtednessTotal.OutputFormat = resources.GetString("txtIndebtednessTotal.OutputFormat")
        Me.txtIndebtednessTotal.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtIndebtednessTotal.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtIndebtednessTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtIndebtednessTotal.Text = Nothing
        Me.txtIndebtednessTotal.Top = 0.0!
        Me.txtIndebtednessTotal.Width = 1.073!
        '
        'txtFiledFeeReqTotal
        '
        Me.txtFiledFeeReqTotal.CanGrow = False
        Me.txtFiledFeeReqTotal.DataField = "NumberFiledReqFee"
        Me.txtFiledFeeReqTotal.Height = 0.1875!
        Me.txtFiledFeeReqTotal.Left = 1.437!
        Me.txtFiledFeeReqTotal.Name = "txtFiledFeeReqTotal"
        Me.txtFiledFeeReqTotal.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtFiledFeeReqTotal.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtFiledFeeReqTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtFiledFeeReqTotal.Text = Nothing
        Me.txtFiledFeeReqTotal.Top = 0.0!
        Me.txtFiledFeeReqTotal.Width = 0.5640001!
        '
        'txtFiledOptTotal
        '
        Me.txtFiledOptTotal.DataField = "NumberFiled"
        Me.txtFiledOptTotal.Height = 0.1875!
        Me.txtFiledOptTotal.Left = 0.75!
        Me.txtFiledOptTotal.Name = "txtFiledOptTotal"
        Me.txtFiledOptTotal.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: right; ddo-char-set" &
    ": 0"
        Me.txtFiledOptTotal.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtFiledOptTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtFiledOptTotal.Text = Nothing
        Me.txtFiledOptTotal.Top = 0.0!
        Me.txtFiledOptTotal.Width = 0.375!
        '
        'Line35
        '
        Me.Line35.Height = 0.1875!
        Me.Line35.Left = 8.9375!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0.0!
        Me.Line35.Width = 0.0!
        Me.Line35.X1 = 8.9375!
        Me.Line35.X2 = 8.9375!
        Me.Line35.Y1 = 0.0!
        Me.Line35.Y2 = 0.1875!
        '
        'Line36
        '
        Me.Line36.Height = 0.0!
        Me.Line36.Left = 0.687!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0.0!
        Me.Line36.Width = 8.2505!
        Me.Line36.X1 = 0.687!
        Me.Line36.X2 = 8.9375!
        Me.Line36.Y1 = 0.0!
        Me.Line36.Y2 = 0.0!
        '
        'Line37
        '
        Me.Line37.Height = 0.0004999936!
        Me.Line37.Left = 0.688!
        Me.Line37.LineWeight = 1.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0.187!
        Me.Line37.Width = 8.2495!
        Me.Line37.X1 = 0.688!
        Me.Line37.X2 = 8.9375!
        Me.Line37.Y1 = 0.187!
        Me.Line37.Y2 = 0.1875!
        '
        'Line39
        '
        Me.Line39.Height = 0.1875!
        Me.Line39.Left = 0.6875!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0.0!
        Me.Line39.Width = 0.0!
        Me.Line39.X1 = 0.6875!
        Me.Line39.X2 = 0.6875!
        Me.Line39.Y1 = 0.0!
        Me.Line39.Y2 = 0.1875!
        '
        'Line40
        '
        Me.Line40.Height = 0.1875!
        Me.Line40.Left = 1.375!
        Me.Line40.LineWeight = 1.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0.0!
        Me.Line40.Width = 0.0!
        Me.Line40.X1 = 1.375!
        Me.Line40.X2 = 1.375!
        Me.Line40.Y1 = 0.0!
        Me.Line40.Y2 = 0.1875!
        '
        'Line41
        '
        Me.Line41.Height = 0.1875!
        Me.Line41.Left = 2.0625!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0.0!
        Me.Line41.Width = 0.0!
        Me.Line41.X1 = 2.0625!
        Me.Line41.X2 = 2.0625!
        Me.Line41.Y1 = 0.0!
        Me.Line41.Y2 = 0.1875!
        '
        'Line42
        '
        Me.Line42.Height = 0.1875!
        Me.Line42.Left = 3.252!
        Me.Line42.LineWeight = 1.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 0.0!
        Me.Line42.Width = 0.0!
        Me.Line42.X1 = 3.252!
        Me.Line42.X2 = 3.252!
        Me.Line42.Y1 = 0.0!
        Me.Line42.Y2 = 0.1875!
        '
        'Line43
        '
        Me.Line43.Height = 0.1875!
        Me.Line43.Left = 4.627!
        Me.Line43.LineWeight = 1.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0.0!
        Me.Line43.Width = 0.0!
        Me.Line43.X1 = 4.627!
        Me.Line43.X2 = 4.627!
        Me.Line43.Y1 = 0.0!
        Me.Line43.Y2 = 0.1875!
        '
        'Line44
        '
        Me.Line44.Height = 0.1875!
        Me.Line44.Left = 5.625!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.0!
        Me.Line44.Width = 0.0!
        Me.Line44.X1 = 5.625!
        Me.Line44.X2 = 5.625!
        Me.Line44.Y1 = 0.0!
        Me.Line44.Y2 = 0.1875!
        '
        'Line45
        '
        Me.Line45.Height = 0.1875!
        Me.Line45.Left = 7.0625!
        Me.Line45.LineWeight = 1.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 0.0!
        Me.Line45.Width = 0.0!
        Me.Line45.X1 = 7.0625!
        Me.Line45.X2 = 7.0625!
        Me.Line45.Y1 = 0.0!
        Me.Line45.Y2 = 0.1875!
        '
        'Line46
        '
        Me.Line46.Height = 0.1875!
        Me.Line46.Left = 7.5625!
        Me.Line46.LineWeight = 1.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 0.0!
        Me.Line46.Width = 0.0!
        Me.Line46.X1 = 7.5625!
        Me.Line46.X2 = 7.5625!
        Me.Line46.Y1 = 0.0!
        Me.Line46.Y2 = 0.1875!
        '
        'Line47
        '
        Me.Line47.Height = 0.1875!
        Me.Line47.Left = 8.0!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 0.0!
        Me.Line47.Width = 0.0!
        Me.Line47.X1 = 8.0!
        Me.Line47.X2 = 8.0!
        Me.Line47.Y1 = 0.0!
        Me.Line47.Y2 = 0.1875!
        '
        'Line48
        '
        Me.Line48.Height = 0.1875!
        Me.Line48.Left = 8.4375!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 0.0!
        Me.Line48.Width = 0.0!
        Me.Line48.X1 = 8.4375!
        Me.Line48.X2 = 8.4375!
        Me.Line48.Y1 = 0.0!
        Me.Line48.Y2 = 0.1875!
        '
        'Label33
        '
        Me.Label33.Height = 0.1875!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 0.0625!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label33.Text = "I hereby certify the above and foregoing to be a true and correct report of the nu" &
    "mber of instrument filed, the indebtedness"
        Me.Label33.Top = 0.25!
        Me.Label33.Width = 8.0!
        '
        'Label34
        '
        Me.Label34.Height = 0.1875!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 0.0625!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label34.Text = "secured thereby, together with the fees collected, as provided by K.S.A. 79-3101 t" &
    "hrough 3107a and by 2014 HB 2643 and transmitted"
        Me.Label34.Top = 0.4375!
        Me.Label34.Width = 8.0!
        '
        'Label35
        '
        Me.Label35.Height = 0.1875!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 0.0625!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label35.Text = "on the date herein noted:"
        Me.Label35.Top = 0.625!
        Me.Label35.Width = 8.0!
        '
        'Label36
        '
        Me.Label36.Height = 0.1875!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 0.0625!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set:" &
    " 0"
        Me.Label36.Text = "Submit report annually on or before February 1."
        Me.Label36.Top = 0.8125!
        Me.Label36.Width = 3.6875!
        '
        'txtDateSubmitted
        '
        Me.txtDateSubmitted.Height = 0.1875!
        Me.txtDateSubmitted.Left = 4.8125!
        Me.txtDateSubmitted.Name = "txtDateSubmitted"
        Me.txtDateSubmitted.OutputFormat = resources.GetString("txtDateSubmitted.OutputFormat")
        Me.txtDateSubmitted.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-al" &
    "ign: bottom; ddo-char-set: 0"
        Me.txtDateSubmitted.Text = Nothing
        Me.txtDateSubmitted.Top = 0.8125!
        Me.txtDateSubmitted.Width = 1.1875!
        '
        'Line15
        '
        Me.Line15.Height = 0.0!
        Me.Line15.Left = 4.8125!
        Me.Line15.LineWeight = 1.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 1.0!
        Me.Line15.Width = 1.1875!
        Me.Line15.X1 = 4.8125!
        Me.Line15.X2 = 6.0!
        Me.Line15.Y1 = 1.0!
        Me.Line15.Y2 = 1.0!
        '
        'Label37
        '
        Me.Label37.Height = 0.1875!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 0.0625!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label37.Text = "Email attached file to:"
        Me.Label37.Top = 1.0!
        Me.Label37.Width = 1.1875!
        '
        'txtEmail
        '
        Me.txtEmail.Height = 0.1875!
        Me.txtEmail.Left = 1.1875!
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Style = "font-family: Times New Roman; font-size: 8.25pt; font-weight: bold; ddo-char-set:" &
    " 0"
        Me.txtEmail.Text = Nothing
        Me.txtEmail.Top = 1.0!
        Me.txtEmail.Width = 2.875!
        '
        'txtCertifiedBy
        '
        Me.txtCertifiedBy.Height = 0.1875!
        Me.txtCertifiedBy.Left = 1.8125!
        Me.txtCertifiedBy.Name = "txtCertifiedBy"
        Me.txtCertifiedBy.Style = "font-family: Times New Roman; font-size: 8.25pt; vertical-align: bottom; ddo-cha" &
    "r-set: 0"
        Me.txtCertifiedBy.Text = Nothing
        Me.txtCertifiedBy.Top = 1.1875!
        Me.txtCertifiedBy.Width = 1.5625!
        '
        'txtCountyCertified
        '
        Me.txtCountyCertified.Height = 0.1875!
        Me.txtCountyCertified.Left = 4.4375!
        Me.txtCountyCertified.Name = "txtCountyCertified"
        Me.txtCountyCertified.Style = "font-family: Times New Roman; font-size: 8.25pt; text-align: center; vertical-a" &
    "lign: bottom; ddo-char-set: 0"
        Me.txtCountyCertified.Text = Nothing
        Me.txtCountyCertified.Top = 1.1875!
        Me.txtCountyCertified.Width = 1.5625!
        '
        'Label40
        '
        Me.Label40.Height = 0.1875!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 1.75!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-family: Times New Roman; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label40.Text = "Register of Deeds (Typed Signature)"
        Me.Label40.Top = 1.375!
        Me.Label40.Width = 2.4375!
        '
        'Line16
        '
        Me.Line16.Height = 0.0!
        Me.Line16.Left = 1.75!
        Me.Line16.LineWeight = 1.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 1.375!
        Me.Line16.Width = 4.25!
        Me.Line16.X1 = 1.75!
        Me.Line16.X2 = 6.0!
        Me.Line16.Y1 = 1.375!
        Me.Line16.Y2 = 1.375!
        '
        'ReportHeader1
        '
        Me.ReportHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.txtCountyName, Me.Label7, Me.txtPhone, Me.txtYear, Me.Line17, Me.Line18, Me.Line19})
        Me.ReportHeader1.Height = 1.375!
        Me.ReportHeader1.Name = "ReportHeader1"
        '
        'ReportFooter1
        '
        Me.ReportFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.Picture})
        Me.ReportFooter1.Height = 0.4375!
        Me.ReportFooter1.Name = "ReportFooter1"
        '
        'rptMortgageRegistration
        '
        Me.PageSettings.Margins.Bottom = 0.25!
        Me.MasterReport = False
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 8.99!
        Me.Sections.Add(Me.ReportHeader1)
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.Sections.Add(Me.ReportFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: no" &
            "rmal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" &
            "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhone, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtYear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFees5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFees4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFiledFeeReq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndebtedness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff453, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFiledOpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HeritageTrustFeesLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MortgageRegFeesLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff453Total, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff5Total, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff4Total, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDiff3Total, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFees5Total, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFees4Total, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtIndebtednessTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFiledFeeReqTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFiledOptTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateSubmitted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCertifiedBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCountyCertified, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
End Namespace
