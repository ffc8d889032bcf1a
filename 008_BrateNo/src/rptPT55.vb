Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel


Namespace BrateNo
Partial Public Class rptPT55
    Inherits GrapeCity.ActiveReports.SectionReport

#Region "Designer Code"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptPT55))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Shape2 = New GrapeCity.ActiveReports.SectionReportModel.Shape
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line7 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line8 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line9 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line10 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line11 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Shape3 = New GrapeCity.ActiveReports.SectionReportModel.Shape
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.CheckBox1 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.CheckBox2 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.CheckBox3 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.CheckBox4 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.CheckBox5 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.CheckBox6 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.CheckBox7 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.CheckBox8 = New GrapeCity.ActiveReports.SectionReportModel.CheckBox
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.BookReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.PageReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label17 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label18 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label19 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label20 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label21 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label22 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label23 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label24 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label25 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label26 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label27 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label28 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtSeq = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtParcel = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRN = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtBook = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtInst = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtConsideration = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtExemption = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtMemp = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtSeller = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPurchaser = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRecDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtDocDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line12 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line13 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line14 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line15 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line16 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line17 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line18 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line19 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line20 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line21 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.txtPurchaserAddress = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtSellerAddress = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtLegal = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtSeller2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line22 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line23 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line24 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line25 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.txtPurchaser2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label55 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label56 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label57 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label58 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label59 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label60 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label61 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label62 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label63 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label64 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label65 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label66 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label67 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label68 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label69 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label70 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label71 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label72 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label73 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label74 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label75 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label76 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label77 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label82 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line27 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line28 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtTransferFee = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.lblMoreLegals = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtOtherSellerAddress = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtOtherPurchaserAddress = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.lblExtraLegals = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtMoreLegals = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtDocNum = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPages = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtAttachments = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.Line26 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExemption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPurchaser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPurchaserAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSellerAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSeller2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPurchaser2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTransferFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMoreLegals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOtherSellerAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOtherPurchaserAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblExtraLegals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMoreLegals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAttachments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Times New Roman; font-size: 9.75pt; font-weight: bold; text-align: ce" & _
            "nter; ddo-char-set: 0"
        Me.Label1.Text = "REAL ESTATE SALES OR TRANSFER"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 9.9375!
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.75!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Times New Roman; font-size: 9.75pt; font-weight: bold; text-align: ce" & _
            "nter; ddo-char-set: 0"
        Me.Label2.Text = "SDCL 7-9-10"
        Me.Label2.Top = 0.1875!
        Me.Label2.Width = 2.25!
        '
        'Detail1
        '
        Me.Detail1.CanShrink = True
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Shape1, Me.Label3, Me.Line1, Me.Line2, Me.Label4, Me.Label5, Me.Shape2, Me.Label6, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Label7, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Shape3, Me.Label13, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.CheckBox4, Me.CheckBox5, Me.CheckBox6, Me.CheckBox7, Me.CheckBox8, Me.Label14, Me.BookReportLabel, Me.PageReportLabel, Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label21, Me.Label22, Me.Label23, Me.Label24, Me.Label25, Me.Label26, Me.Label27, Me.Label28, Me.Label29, Me.Label30, Me.Label31, Me.Label32, Me.Label33, Me.Label34, Me.Label35, Me.Label36, Me.Label37, Me.Label38, Me.Label39, Me.Label40, Me.txtSeq, Me.txtParcel, Me.txtRN, Me.txtBook, Me.txtPage, Me.txtInst, Me.txtConsideration, Me.txtExemption, Me.txtMemp, Me.lblCountyName, Me.txtSeller, Me.txtPurchaser, Me.txtRecDate, Me.txtDocDate, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.txtPurchaserAddress, Me.txtSellerAddress, Me.txtLegal, Me.txtSeller2, Me.Line22, Me.Line23, Me.Line24, Me.Line25, Me.Label1, Me.Label2, Me.txtPurchaser2, Me.Label44, Me.Label45, Me.Label46, Me.Label47, Me.Label48, Me.TextBox1, Me.Label49, Me.Label50, Me.Label51, Me.Label52, Me.Label53, Me.Label54, Me.Label55, Me.Label56, Me.Label57, Me.Label58, Me.Label59, Me.Label60, Me.Label61, Me.Label62, Me.Label63, Me.Label64, Me.Label65, Me.Label66, Me.Label67, Me.Label68, Me.Label69, Me.Label70, Me.Label71, Me.Label72, Me.Label73, Me.Label74, Me.Label75, Me.Label76, Me.Label77, Me.Label82, Me.Line27, Me.Line28, Me.Line29, Me.Line30, Me.Line31, Me.TextBox6, Me.TextBox7, Me.txtTransferFee, Me.lblMoreLegals, Me.txtOtherSellerAddress, Me.txtOtherPurchaserAddress, Me.lblExtraLegals, Me.txtMoreLegals, Me.Label41, Me.txtDocNum, Me.Line26, Me.Line32, Me.Line33, Me.Line34, Me.Line35, Me.Line36, Me.Line37})
        Me.Detail1.Height = 7.333335!
        Me.Detail1.Name = "Detail1"
        '
        'Shape1
        '
        Me.Shape1.Height = 1.0!
        Me.Shape1.Left = 4.6875!
        Me.Shape1.LineWeight = 3.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape1.Top = 1.9375!
        Me.Shape1.Width = 4.125!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 4.6875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "background-color: Black; color: White; font-size: 9.75pt; font-weight: bold; text" & _
            "-align: center; ddo-char-set: 0"
        Me.Label3.Text = "FOR ASSESSORS USE ONLY"
        Me.Label3.Top = 1.9375!
        Me.Label3.Width = 4.125!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 4.6875!
        Me.Line1.LineWeight = 3.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 2.5!
        Me.Line1.Width = 4.125!
        Me.Line1.X1 = 4.6875!
        Me.Line1.X2 = 8.8125!
        Me.Line1.Y1 = 2.5!
        Me.Line1.Y2 = 2.5!
        '
        'Line2
        '
        Me.Line2.Height = 0.8125!
        Me.Line2.Left = 5.0!
        Me.Line2.LineWeight = 3.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 2.125!
        Me.Line2.Width = 0.0!
        Me.Line2.X1 = 5.0!
        Me.Line2.X2 = 5.0!
        Me.Line2.Y1 = 2.125!
        Me.Line2.Y2 = 2.9375!
        '
        'Label4
        '
        Me.Label4.Height = 0.375!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.6875!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Franklin Gothic Demi Cond; font-size: 27.75pt; font-weight: bold; ver" & _
            "tical-align: bottom; ddo-char-set: 0"
        Me.Label4.Text = "U"
        Me.Label4.Top = 2.125!
        Me.Label4.Width = 0.25!
        '
        'Label5
        '
        Me.Label5.Height = 0.375!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.6875!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Franklin Gothic Demi Cond; font-size: 27.75pt; font-weight: bold; tex" & _
            "t-align: center; vertical-align: bottom; ddo-char-set: 0"
        Me.Label5.Text = "R"
        Me.Label5.Top = 2.5625!
        Me.Label5.Width = 0.25!
        '
        'Shape2
        '
        Me.Shape2.Height = 1.4375!
        Me.Shape2.Left = 3.5625!
        Me.Shape2.LineWeight = 3.0!
        Me.Shape2.Name = "Shape2"
        Me.Shape2.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape2.Top = 3.125!
        Me.Shape2.Width = 6.375!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.5625!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "background-color: Black; color: White; font-size: 8.25pt; font-weight: bold; text" & _
            "-align: center; ddo-char-set: 0"
        Me.Label6.Text = "Assessed Value"
        Me.Label6.Top = 3.125!
        Me.Label6.Width = 6.375!
        '
        'Line3
        '
        Me.Line3.Height = 0.0!
        Me.Line3.Left = 3.5625!
        Me.Line3.LineWeight = 3.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 3.5625!
        Me.Line3.Width = 6.375!
        Me.Line3.X1 = 3.5625!
        Me.Line3.X2 = 9.9375!
        Me.Line3.Y1 = 3.5625!
        Me.Line3.Y2 = 3.5625!
        '
        'Line4
        '
        Me.Line4.Height = 0.0!
        Me.Line4.Left = 3.5625!
        Me.Line4.LineWeight = 3.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 3.8125!
        Me.Line4.Width = 6.375!
        Me.Line4.X1 = 3.5625!
        Me.Line4.X2 = 9.9375!
        Me.Line4.Y1 = 3.8125!
        Me.Line4.Y2 = 3.8125!
        '
        'Line5
        '
        Me.Line5.Height = 0.0!
        Me.Line5.Left = 3.5625!
        Me.Line5.LineWeight = 3.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 4.0625!
        Me.Line5.Width = 6.375!
        Me.Line5.X1 = 3.5625!
        Me.Line5.X2 = 9.9375!
        Me.Line5.Y1 = 4.0625!
        Me.Line5.Y2 = 4.0625!
        '
        'Line6
        '
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 3.5625!
        Me.Line6.LineWeight = 3.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 4.3125!
        Me.Line6.Width = 6.375!
        Me.Line6.X1 = 3.5625!
        Me.Line6.X2 = 9.9375!
        Me.Line6.Y1 = 4.3125!
        Me.Line6.Y2 = 4.3125!
        '
        'Line7
        '
        Me.Line7.Height = 1.25!
        Me.Line7.Left = 4.25!
        Me.Line7.LineWeight = 3.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 3.3125!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 4.25!
        Me.Line7.X2 = 4.25!
        Me.Line7.Y1 = 3.3125!
        Me.Line7.Y2 = 4.5625!
        '
        'Line8
        '
        Me.Line8.Height = 1.25!
        Me.Line8.Left = 4.6875!
        Me.Line8.LineWeight = 3.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 3.3125!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 4.6875!
        Me.Line8.X2 = 4.6875!
        Me.Line8.Y1 = 3.3125!
        Me.Line8.Y2 = 4.5625!
        '
        'Line9
        '
        Me.Line9.Height = 1.25!
        Me.Line9.Left = 6.0!
        Me.Line9.LineWeight = 3.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 3.3125!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 6.0!
        Me.Line9.X2 = 6.0!
        Me.Line9.Y1 = 3.3125!
        Me.Line9.Y2 = 4.5625!
        '
        'Line10
        '
        Me.Line10.Height = 1.25!
        Me.Line10.Left = 7.625!
        Me.Line10.LineWeight = 3.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 3.3125!
        Me.Line10.Width = 0.0!
        Me.Line10.X1 = 7.625!
        Me.Line10.X2 = 7.625!
        Me.Line10.Y1 = 3.3125!
        Me.Line10.Y2 = 4.5625!
        '
        'Line11
        '
        Me.Line11.Height = 1.25!
        Me.Line11.Left = 9.0!
        Me.Line11.LineWeight = 3.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 3.3125!
        Me.Line11.Width = 0.0!
        Me.Line11.X1 = 9.0!
        Me.Line11.X2 = 9.0!
        Me.Line11.Y1 = 3.3125!
        Me.Line11.Y2 = 4.5625!
        '
        'Label7
        '
        Me.Label7.Height = 0.125!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 3.625!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 0"
        Me.Label7.Text = "School Dist."
        Me.Label7.Top = 3.375!
        Me.Label7.Width = 0.625!
        '
        'Label8
        '
        Me.Label8.Height = 0.125!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 4.3125!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 0"
        Me.Label8.Text = "Year"
        Me.Label8.Top = 3.375!
        Me.Label8.Width = 0.3125!
        '
        'Label9
        '
        Me.Label9.Height = 0.125!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 4.75!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 0"
        Me.Label9.Text = "Buildings"
        Me.Label9.Top = 3.375!
        Me.Label9.Width = 1.1875!
        '
        'Label10
        '
        Me.Label10.Height = 0.125!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 6.5!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 0"
        Me.Label10.Text = "Land"
        Me.Label10.Top = 3.375!
        Me.Label10.Width = 0.5625!
        '
        'Label11
        '
        Me.Label11.Height = 0.125!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 8.125!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 0"
        Me.Label11.Text = "Total"
        Me.Label11.Top = 3.375!
        Me.Label11.Width = 0.375!
        '
        'Label12
        '
        Me.Label12.Height = 0.125!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 9.0625!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 6.75pt; text-align: center; ddo-char-set: 0"
        Me.Label12.Text = "Ratio"
        Me.Label12.Top = 3.375!
        Me.Label12.Width = 0.8125!
        '
        'Shape3
        '
        Me.Shape3.Height = 0.625!
        Me.Shape3.Left = 4.25!
        Me.Shape3.LineWeight = 3.0!
        Me.Shape3.Name = "Shape3"
        Me.Shape3.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!)
        Me.Shape3.Top = 4.6875!
        Me.Shape3.Width = 4.5!
        '
        'Label13
        '
        Me.Label13.Height = 0.1875!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 4.3125!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = ""
        Me.Label13.Text = "This sale confirmed by:"
        Me.Label13.Top = 4.75!
        Me.Label13.Width = 1.5!
        '
        'CheckBox1
        '
        Me.CheckBox1.Height = 0.1875!
        Me.CheckBox1.Left = 6.0!
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Style = "font-size: 9.75pt; ddo-char-set: 0"
        Me.CheckBox1.Text = "Grantor"
        Me.CheckBox1.Top = 4.75!
        Me.CheckBox1.Width = 0.6875!
        '
        'CheckBox2
        '
        Me.CheckBox2.Height = 0.1875!
        Me.CheckBox2.Left = 6.75!
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Style = ""
        Me.CheckBox2.Text = "Grantee"
        Me.CheckBox2.Top = 4.75!
        Me.CheckBox2.Width = 0.75!
        '
        'CheckBox3
        '
        Me.CheckBox3.Height = 0.1875!
        Me.CheckBox3.Left = 7.5625!
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Style = ""
        Me.CheckBox3.Text = "Field"
        Me.CheckBox3.Top = 4.75!
        Me.CheckBox3.Width = 0.9375!
        '
        'CheckBox4
        '
        Me.CheckBox4.Height = 0.1875!
        Me.CheckBox4.Left = 4.3125!
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Style = ""
        Me.CheckBox4.Text = "Phone"
        Me.CheckBox4.Top = 5.0!
        Me.CheckBox4.Width = 0.625!
        '
        'CheckBox5
        '
        Me.CheckBox5.Height = 0.1875!
        Me.CheckBox5.Left = 5.0!
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Style = ""
        Me.CheckBox5.Text = "Personal"
        Me.CheckBox5.Top = 5.0!
        Me.CheckBox5.Width = 0.8125!
        '
        'CheckBox6
        '
        Me.CheckBox6.Height = 0.1875!
        Me.CheckBox6.Left = 5.875!
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Style = ""
        Me.CheckBox6.Text = "Letter"
        Me.CheckBox6.Top = 5.0!
        Me.CheckBox6.Width = 0.625!
        '
        'CheckBox7
        '
        Me.CheckBox7.Height = 0.1875!
        Me.CheckBox7.Left = 6.5625!
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Style = ""
        Me.CheckBox7.Text = "Other"
        Me.CheckBox7.Top = 5.0!
        Me.CheckBox7.Width = 0.625!
        '
        'CheckBox8
        '
        Me.CheckBox8.Height = 0.1875!
        Me.CheckBox8.Left = 7.3125!
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Style = ""
        Me.CheckBox8.Text = "Cert. Of Value"
        Me.CheckBox8.Top = 5.0!
        Me.CheckBox8.Width = 1.1875!
        '
        'Label14
        '
        Me.Label14.Height = 0.1875!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.062!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label14.Text = "Date of Filing"
        Me.Label14.Top = 0.292!
        Me.Label14.Width = 0.9375!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.1875!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 0.062!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.813!
        Me.BookReportLabel.Width = 0.9370001!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.1875!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 0.062!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 1.063!
        Me.PageReportLabel.Width = 0.938!
        '
        'Label17
        '
        Me.Label17.Height = 0.1875!
        Me.Label17.HyperLink = Nothing
        Me.Label17.Left = 0.062!
        Me.Label17.Name = "Label17"
        Me.Label17.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label17.Text = "Seller"
        Me.Label17.Top = 1.313!
        Me.Label17.Width = 0.6875!
        '
        'Label18
        '
        Me.Label18.Height = 0.1875!
        Me.Label18.HyperLink = Nothing
        Me.Label18.Left = 0.0625!
        Me.Label18.Name = "Label18"
        Me.Label18.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label18.Text = "Seller - Other:"
        Me.Label18.Top = 2.0625!
        Me.Label18.Width = 0.9375!
        '
        'Label19
        '
        Me.Label19.Height = 0.375!
        Me.Label19.HyperLink = Nothing
        Me.Label19.Left = 0.062!
        Me.Label19.Name = "Label19"
        Me.Label19.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label19.Text = "Seller Address"
        Me.Label19.Top = 1.555!
        Me.Label19.Visible = False
        Me.Label19.Width = 0.625!
        '
        'Label20
        '
        Me.Label20.Height = 0.1875!
        Me.Label20.HyperLink = Nothing
        Me.Label20.Left = 0.0625!
        Me.Label20.Name = "Label20"
        Me.Label20.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label20.Text = "Purchaser"
        Me.Label20.Top = 2.75!
        Me.Label20.Width = 0.6875!
        '
        'Label21
        '
        Me.Label21.Height = 0.1875!
        Me.Label21.HyperLink = Nothing
        Me.Label21.Left = 0.0!
        Me.Label21.Name = "Label21"
        Me.Label21.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label21.Text = "Purchaser - Other:"
        Me.Label21.Top = 3.4375!
        Me.Label21.Width = 1.1875!
        '
        'Label22
        '
        Me.Label22.Height = 0.3125!
        Me.Label22.HyperLink = Nothing
        Me.Label22.Left = 0.0625!
        Me.Label22.Name = "Label22"
        Me.Label22.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label22.Text = "Purchaser Address"
        Me.Label22.Top = 2.9375!
        Me.Label22.Visible = False
        Me.Label22.Width = 0.6875!
        '
        'Label23
        '
        Me.Label23.Height = 0.1875!
        Me.Label23.HyperLink = Nothing
        Me.Label23.Left = 0.062!
        Me.Label23.Name = "Label23"
        Me.Label23.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label23.Text = "Type of Deed"
        Me.Label23.Top = 4.095!
        Me.Label23.Width = 1.1875!
        '
        'Label24
        '
        Me.Label24.Height = 0.1875!
        Me.Label24.HyperLink = Nothing
        Me.Label24.Left = 0.06150001!
        Me.Label24.Name = "Label24"
        Me.Label24.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label24.Text = "Other"
        Me.Label24.Top = 4.325!
        Me.Label24.Width = 0.75!
        '
        'Label25
        '
        Me.Label25.Height = 0.1875!
        Me.Label25.HyperLink = Nothing
        Me.Label25.Left = 0.06150001!
        Me.Label25.Name = "Label25"
        Me.Label25.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label25.Text = "Transfer Fee"
        Me.Label25.Top = 4.545001!
        Me.Label25.Width = 1.0!
        '
        'Label26
        '
        Me.Label26.Height = 0.1875!
        Me.Label26.HyperLink = Nothing
        Me.Label26.Left = 0.06150001!
        Me.Label26.Name = "Label26"
        Me.Label26.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label26.Text = "Stated  Consideration"
        Me.Label26.Top = 4.775001!
        Me.Label26.Width = 1.5!
        '
        'Label27
        '
        Me.Label27.Height = 0.1875!
        Me.Label27.HyperLink = Nothing
        Me.Label27.Left = 0.06150001!
        Me.Label27.Name = "Label27"
        Me.Label27.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label27.Text = "Exemption Number"
        Me.Label27.Top = 5.005001!
        Me.Label27.Width = 1.375!
        '
        'Label28
        '
        Me.Label28.Height = 0.1875!
        Me.Label28.HyperLink = Nothing
        Me.Label28.Left = 0.06150001!
        Me.Label28.Name = "Label28"
        Me.Label28.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label28.Text = "Legal Description"
        Me.Label28.Top = 5.235001!
        Me.Label28.Width = 1.25!
        '
        'Label29
        '
        Me.Label29.Height = 0.1875!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 3.4375!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label29.Text = "County"
        Me.Label29.Top = 0.5625!
        Me.Label29.Width = 0.625!
        '
        'Label30
        '
        Me.Label30.Height = 0.1875!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 3.4375!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label30.Text = "Sequence"
        Me.Label30.Top = 0.8125!
        Me.Label30.Width = 0.6875!
        '
        'Label31
        '
        Me.Label31.Height = 0.1875!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 3.4375!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label31.Text = "Month"
        Me.Label31.Top = 1.0625!
        Me.Label31.Width = 0.5625!
        '
        'Label32
        '
        Me.Label32.Height = 0.1875!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 5.5625!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label32.Text = "Year"
        Me.Label32.Top = 0.5625!
        Me.Label32.Width = 0.4375!
        '
        'Label33
        '
        Me.Label33.Height = 0.1875!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 5.5625!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label33.Text = "Parcel Number"
        Me.Label33.Top = 0.8125!
        Me.Label33.Width = 1.0!
        '
        'Label34
        '
        Me.Label34.Height = 0.1875!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 5.5625!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label34.Text = "Full Verified Selling Price"
        Me.Label34.Top = 1.0625!
        Me.Label34.Width = 2.0!
        '
        'Label35
        '
        Me.Label35.Height = 0.1875!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 7.375!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label35.Text = "RN"
        Me.Label35.Top = 0.5625!
        Me.Label35.Width = 0.3130002!
        '
        'Label36
        '
        Me.Label36.Height = 0.1875!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.5625!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label36.Text = "Township/Town"
        Me.Label36.Top = 1.3125!
        Me.Label36.Width = 1.1875!
        '
        'Label37
        '
        Me.Label37.Height = 0.1875!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 7.625!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label37.Text = "Range"
        Me.Label37.Top = 1.3125!
        Me.Label37.Width = 0.625!
        '
        'Label38
        '
        Me.Label38.Height = 0.1875!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 9.0!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label38.Text = "Acres"
        Me.Label38.Top = 1.3125!
        Me.Label38.Width = 0.5!
        '
        'Label39
        '
        Me.Label39.Height = 0.1875!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 6.5!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label39.Text = "Instrument Date"
        Me.Label39.Top = 1.625!
        Me.Label39.Width = 1.125!
        '
        'Label40
        '
        Me.Label40.Height = 0.1875!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 0.062!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label40.Text = "Notes:"
        Me.Label40.Top = 6.86!
        Me.Label40.Width = 0.4375!
        '
        'txtSeq
        '
        Me.txtSeq.DataField = "SeqNumber"
        Me.txtSeq.Height = 0.1875!
        Me.txtSeq.Left = 4.25!
        Me.txtSeq.Name = "txtSeq"
        Me.txtSeq.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtSeq.Text = Nothing
        Me.txtSeq.Top = 0.8125!
        Me.txtSeq.Width = 0.875!
        '
        'txtParcel
        '
        Me.txtParcel.DataField = "ParcelNo"
        Me.txtParcel.Height = 0.1875!
        Me.txtParcel.Left = 6.6875!
        Me.txtParcel.Name = "txtParcel"
        Me.txtParcel.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtParcel.Text = Nothing
        Me.txtParcel.Top = 0.8125!
        Me.txtParcel.Width = 1.75!
        '
        'txtRN
        '
        Me.txtRN.DataField = "RN"
        Me.txtRN.Height = 0.1875!
        Me.txtRN.Left = 7.875!
        Me.txtRN.Name = "txtRN"
        Me.txtRN.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtRN.Text = Nothing
        Me.txtRN.Top = 0.562!
        Me.txtRN.Width = 0.625!
        '
        'txtBook
        '
        Me.txtBook.DataField = "Book"
        Me.txtBook.Height = 0.1875!
        Me.txtBook.Left = 1.062!
        Me.txtBook.Name = "txtBook"
        Me.txtBook.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtBook.Text = Nothing
        Me.txtBook.Top = 0.813!
        Me.txtBook.Width = 1.938!
        '
        'txtPage
        '
        Me.txtPage.DataField = "Page"
        Me.txtPage.Height = 0.1875!
        Me.txtPage.Left = 1.062!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 1.063!
        Me.txtPage.Width = 1.938!
        '
        'txtInst
        '
        Me.txtInst.DataField = "Instrument"
        Me.txtInst.Height = 0.1875!
        Me.txtInst.Left = 1.3745!
        Me.txtInst.Name = "txtInst"
        Me.txtInst.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtInst.Text = Nothing
        Me.txtInst.Top = 4.095!
        Me.txtInst.Width = 1.4375!
        '
        'txtConsideration
        '
        Me.txtConsideration.DataField = "Consideration"
        Me.txtConsideration.Height = 0.1875!
        Me.txtConsideration.Left = 1.6865!
        Me.txtConsideration.Name = "txtConsideration"
        Me.txtConsideration.OutputFormat = resources.GetString("txtConsideration.OutputFormat")
        Me.txtConsideration.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtConsideration.Text = Nothing
        Me.txtConsideration.Top = 4.775001!
        Me.txtConsideration.Width = 1.6875!
        '
        'txtExemption
        '
        Me.txtExemption.DataField = "ExemptionNo"
        Me.txtExemption.Height = 0.1875!
        Me.txtExemption.Left = 1.6865!
        Me.txtExemption.Name = "txtExemption"
        Me.txtExemption.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtExemption.Text = Nothing
        Me.txtExemption.Top = 5.005001!
        Me.txtExemption.Width = 1.6875!
        '
        'txtMemp
        '
        Me.txtMemp.CanGrow = False
        Me.txtMemp.DataField = "Memo"
        Me.txtMemp.Height = 0.473!
        Me.txtMemp.Left = 0.5!
        Me.txtMemp.Name = "txtMemp"
        Me.txtMemp.Style = "font-size: 9pt; text-justify: auto; white-space: inherit; ddo-char-set: 0"
        Me.txtMemp.Top = 6.86!
        Me.txtMemp.Width = 4.062!
        '
        'lblCountyName
        '
        Me.lblCountyName.CanGrow = False
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.Left = 4.25!
        Me.lblCountyName.MultiLine = False
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-size: 9pt; white-space: nowrap; ddo-char-set: 0"
        Me.lblCountyName.Text = Nothing
        Me.lblCountyName.Top = 0.5625!
        Me.lblCountyName.Width = 1.25!
        '
        'txtSeller
        '
        Me.txtSeller.DataField = "Grantor"
        Me.txtSeller.Height = 0.1875!
        Me.txtSeller.Left = 0.812!
        Me.txtSeller.Name = "txtSeller"
        Me.txtSeller.Style = "font-size: 9pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtSeller.Text = Nothing
        Me.txtSeller.Top = 1.313!
        Me.txtSeller.Width = 3.75!
        '
        'txtPurchaser
        '
        Me.txtPurchaser.DataField = "Grantee"
        Me.txtPurchaser.Height = 0.1875!
        Me.txtPurchaser.Left = 0.8125!
        Me.txtPurchaser.Name = "txtPurchaser"
        Me.txtPurchaser.Style = "font-size: 9pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtPurchaser.Text = Nothing
        Me.txtPurchaser.Top = 2.75!
        Me.txtPurchaser.Width = 3.6875!
        '
        'txtRecDate
        '
        Me.txtRecDate.DataField = "RecordDateTime"
        Me.txtRecDate.Height = 0.188!
        Me.txtRecDate.Left = 1.062!
        Me.txtRecDate.Name = "txtRecDate"
        Me.txtRecDate.OutputFormat = resources.GetString("txtRecDate.OutputFormat")
        Me.txtRecDate.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtRecDate.Text = Nothing
        Me.txtRecDate.Top = 0.292!
        Me.txtRecDate.Width = 1.938!
        '
        'txtDocDate
        '
        Me.txtDocDate.DataField = "DocumentDate"
        Me.txtDocDate.Height = 0.1875!
        Me.txtDocDate.Left = 7.6875!
        Me.txtDocDate.Name = "txtDocDate"
        Me.txtDocDate.OutputFormat = resources.GetString("txtDocDate.OutputFormat")
        Me.txtDocDate.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtDocDate.Text = Nothing
        Me.txtDocDate.Top = 1.625!
        Me.txtDocDate.Width = 1.3125!
        '
        'Line12
        '
        Me.Line12.Height = 0.4375!
        Me.Line12.Left = 5.375!
        Me.Line12.LineWeight = 3.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 2.5!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 5.375!
        Me.Line12.X2 = 5.375!
        Me.Line12.Y1 = 2.5!
        Me.Line12.Y2 = 2.9375!
        '
        'Line13
        '
        Me.Line13.Height = 0.4375!
        Me.Line13.Left = 5.75!
        Me.Line13.LineWeight = 3.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 2.5!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 5.75!
        Me.Line13.X2 = 5.75!
        Me.Line13.Y1 = 2.5!
        Me.Line13.Y2 = 2.9375!
        '
        'Line14
        '
        Me.Line14.Height = 0.8125!
        Me.Line14.Left = 6.0!
        Me.Line14.LineWeight = 3.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 2.125!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 6.0!
        Me.Line14.X2 = 6.0!
        Me.Line14.Y1 = 2.125!
        Me.Line14.Y2 = 2.9375!
        '
        'Line15
        '
        Me.Line15.Height = 0.8125!
        Me.Line15.Left = 6.4375!
        Me.Line15.LineWeight = 3.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 2.125!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 6.4375!
        Me.Line15.X2 = 6.4375!
        Me.Line15.Y1 = 2.125!
        Me.Line15.Y2 = 2.9375!
        '
        'Line16
        '
        Me.Line16.Height = 0.8125!
        Me.Line16.Left = 6.9375!
        Me.Line16.LineWeight = 3.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 2.125!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 6.9375!
        Me.Line16.X2 = 6.9375!
        Me.Line16.Y1 = 2.125!
        Me.Line16.Y2 = 2.9375!
        '
        'Line17
        '
        Me.Line17.Height = 0.4375!
        Me.Line17.Left = 6.625!
        Me.Line17.LineWeight = 3.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 2.5!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 6.625!
        Me.Line17.X2 = 6.625!
        Me.Line17.Y1 = 2.5!
        Me.Line17.Y2 = 2.9375!
        '
        'Line18
        '
        Me.Line18.Height = 0.8125!
        Me.Line18.Left = 7.1875!
        Me.Line18.LineWeight = 3.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 2.125!
        Me.Line18.Width = 0.0!
        Me.Line18.X1 = 7.1875!
        Me.Line18.X2 = 7.1875!
        Me.Line18.Y1 = 2.125!
        Me.Line18.Y2 = 2.9375!
        '
        'Line19
        '
        Me.Line19.Height = 0.8125!
        Me.Line19.Left = 7.6875!
        Me.Line19.LineWeight = 3.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 2.125!
        Me.Line19.Width = 0.0!
        Me.Line19.X1 = 7.6875!
        Me.Line19.X2 = 7.6875!
        Me.Line19.Y1 = 2.125!
        Me.Line19.Y2 = 2.9375!
        '
        'Line20
        '
        Me.Line20.Height = 0.8125!
        Me.Line20.Left = 8.0!
        Me.Line20.LineWeight = 3.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 2.125!
        Me.Line20.Width = 0.0!
        Me.Line20.X1 = 8.0!
        Me.Line20.X2 = 8.0!
        Me.Line20.Y1 = 2.125!
        Me.Line20.Y2 = 2.9375!
        '
        'Line21
        '
        Me.Line21.Height = 0.8125!
        Me.Line21.Left = 8.4375!
        Me.Line21.LineWeight = 3.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 2.125!
        Me.Line21.Width = 0.0!
        Me.Line21.X1 = 8.4375!
        Me.Line21.X2 = 8.4375!
        Me.Line21.Y1 = 2.125!
        Me.Line21.Y2 = 2.9375!
        '
        'txtPurchaserAddress
        '
        Me.txtPurchaserAddress.DataField = "GranteeInfo"
        Me.txtPurchaserAddress.Height = 0.4375!
        Me.txtPurchaserAddress.Left = 0.8125!
        Me.txtPurchaserAddress.Name = "txtPurchaserAddress"
        Me.txtPurchaserAddress.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtPurchaserAddress.Text = Nothing
        Me.txtPurchaserAddress.Top = 2.9375!
        Me.txtPurchaserAddress.Width = 2.125!
        '
        'txtSellerAddress
        '
        Me.txtSellerAddress.DataField = "GrantorInfo"
        Me.txtSellerAddress.Height = 0.4375!
        Me.txtSellerAddress.Left = 0.812!
        Me.txtSellerAddress.Name = "txtSellerAddress"
        Me.txtSellerAddress.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtSellerAddress.Text = Nothing
        Me.txtSellerAddress.Top = 1.542!
        Me.txtSellerAddress.Width = 2.25!
        '
        'txtLegal
        '
        Me.txtLegal.CanGrow = False
        Me.txtLegal.DataField = "LegalInfo"
        Me.txtLegal.Height = 1.453!
        Me.txtLegal.Left = 0.06150001!
        Me.txtLegal.Name = "txtLegal"
        Me.txtLegal.Style = "font-family: Courier New; font-size: 9pt; ddo-char-set: 0"
        Me.txtLegal.Text = resources.GetString("txtLegal.Text")
        Me.txtLegal.Top = 5.407001!
        Me.txtLegal.Width = 4.1875!
        '
        'txtSeller2
        '
        Me.txtSeller2.DataField = "OtherGrantor"
        Me.txtSeller2.Height = 0.1875!
        Me.txtSeller2.Left = 1.1875!
        Me.txtSeller2.Name = "txtSeller2"
        Me.txtSeller2.Style = "font-size: 9pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtSeller2.Text = Nothing
        Me.txtSeller2.Top = 2.0625!
        Me.txtSeller2.Width = 3.375!
        '
        'Line22
        '
        Me.Line22.Height = 0.0!
        Me.Line22.Left = 5.0!
        Me.Line22.LineColor = System.Drawing.Color.DarkGray
        Me.Line22.LineWeight = 1.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 2.3125!
        Me.Line22.Width = 3.8125!
        Me.Line22.X1 = 5.0!
        Me.Line22.X2 = 8.8125!
        Me.Line22.Y1 = 2.3125!
        Me.Line22.Y2 = 2.3125!
        '
        'Line23
        '
        Me.Line23.Height = 0.0!
        Me.Line23.Left = 5.0!
        Me.Line23.LineColor = System.Drawing.Color.DarkGray
        Me.Line23.LineWeight = 1.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 2.6875!
        Me.Line23.Width = 3.8125!
        Me.Line23.X1 = 5.0!
        Me.Line23.X2 = 8.8125!
        Me.Line23.Y1 = 2.6875!
        Me.Line23.Y2 = 2.6875!
        '
        'Line24
        '
        Me.Line24.Height = 0.375!
        Me.Line24.Left = 5.75!
        Me.Line24.LineColor = System.Drawing.Color.DarkGray
        Me.Line24.LineWeight = 1.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 2.125!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 5.75!
        Me.Line24.X2 = 5.75!
        Me.Line24.Y1 = 2.125!
        Me.Line24.Y2 = 2.5!
        '
        'Line25
        '
        Me.Line25.Height = 0.1875!
        Me.Line25.Left = 6.625!
        Me.Line25.LineColor = System.Drawing.Color.DarkGray
        Me.Line25.LineWeight = 1.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 2.125!
        Me.Line25.Width = 0.0!
        Me.Line25.X1 = 6.625!
        Me.Line25.X2 = 6.625!
        Me.Line25.Y1 = 2.125!
        Me.Line25.Y2 = 2.3125!
        '
        'txtPurchaser2
        '
        Me.txtPurchaser2.CanGrow = False
        Me.txtPurchaser2.DataField = "OtherGrantee"
        Me.txtPurchaser2.Height = 0.1875!
        Me.txtPurchaser2.Left = 1.1875!
        Me.txtPurchaser2.Name = "txtPurchaser2"
        Me.txtPurchaser2.Style = "font-size: 9pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtPurchaser2.Text = Nothing
        Me.txtPurchaser2.Top = 3.4375!
        Me.txtPurchaser2.Width = 2.3125!
        '
        'Label44
        '
        Me.Label44.Height = 0.125!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 5.0!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-size: 6pt; text-align: right; ddo-char-set: 0"
        Me.Label44.Text = ")SLASH PROPER"
        Me.Label44.Top = 2.1875!
        Me.Label44.Width = 0.75!
        '
        'Label45
        '
        Me.Label45.Height = 0.125!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 5.063!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-size: 6pt; ddo-char-set: 0"
        Me.Label45.Text = "BOX OR BOXES"
        Me.Label45.Top = 2.35!
        Me.Label45.Width = 0.6875!
        '
        'Label46
        '
        Me.Label46.Height = 0.125!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 5.125!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-size: 6.75pt"
        Me.Label46.Text = "20"
        Me.Label46.Top = 2.5625!
        Me.Label46.Width = 0.1875!
        '
        'Label47
        '
        Me.Label47.Height = 0.125!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 5.125!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-size: 6.75pt"
        Me.Label47.Text = "A"
        Me.Label47.Top = 2.75!
        Me.Label47.Width = 0.1875!
        '
        'Label48
        '
        Me.Label48.Height = 0.125!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 5.5!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-size: 6.75pt"
        Me.Label48.Text = "21"
        Me.Label48.Top = 2.5625!
        Me.Label48.Width = 0.1875!
        '
        'TextBox1
        '
        Me.TextBox1.Height = 0.125!
        Me.TextBox1.Left = 5.4375!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-size: 6.75pt"
        Me.TextBox1.Text = "A+A1"
        Me.TextBox1.Top = 2.75!
        Me.TextBox1.Width = 0.3125!
        '
        'Label49
        '
        Me.Label49.Height = 0.125!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 5.8125!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-size: 6.75pt"
        Me.Label49.Text = "22"
        Me.Label49.Top = 2.5625!
        Me.Label49.Width = 0.1875!
        '
        'Label50
        '
        Me.Label50.Height = 0.125!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 5.8125!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-size: 6.75pt"
        Me.Label50.Text = "AC"
        Me.Label50.Top = 2.75!
        Me.Label50.Width = 0.1875!
        '
        'Label51
        '
        Me.Label51.Height = 0.125!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 6.0!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-size: 6.75pt; text-align: center"
        Me.Label51.Text = "AC+AC2"
        Me.Label51.Top = 2.75!
        Me.Label51.Width = 0.4375!
        '
        'Label52
        '
        Me.Label52.Height = 0.125!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 6.125!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-size: 6.75pt"
        Me.Label52.Text = "23"
        Me.Label52.Top = 2.5625!
        Me.Label52.Width = 0.1875!
        '
        'Label53
        '
        Me.Label53.Height = 0.125!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 6.4375!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-size: 6.75pt; text-align: center"
        Me.Label53.Text = "24"
        Me.Label53.Top = 2.5625!
        Me.Label53.Width = 0.1875!
        '
        'Label54
        '
        Me.Label54.Height = 0.125!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 6.5!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-size: 6.75pt"
        Me.Label54.Text = "C"
        Me.Label54.Top = 2.75!
        Me.Label54.Width = 0.125!
        '
        'Label55
        '
        Me.Label55.Height = 0.125!
        Me.Label55.HyperLink = Nothing
        Me.Label55.Left = 6.6875!
        Me.Label55.Name = "Label55"
        Me.Label55.Style = "font-size: 6.75pt; text-align: center"
        Me.Label55.Text = "25"
        Me.Label55.Top = 2.5625!
        Me.Label55.Width = 0.1875!
        '
        'Label56
        '
        Me.Label56.Height = 0.125!
        Me.Label56.HyperLink = Nothing
        Me.Label56.Left = 6.625!
        Me.Label56.Name = "Label56"
        Me.Label56.Style = "font-size: 6.75pt; text-align: center"
        Me.Label56.Text = "C+C1"
        Me.Label56.Top = 2.75!
        Me.Label56.Width = 0.3125!
        '
        'Label57
        '
        Me.Label57.Height = 0.125!
        Me.Label57.HyperLink = Nothing
        Me.Label57.Left = 7.0!
        Me.Label57.Name = "Label57"
        Me.Label57.Style = "font-size: 6.75pt; text-align: center"
        Me.Label57.Text = "26"
        Me.Label57.Top = 2.5625!
        Me.Label57.Width = 0.1875!
        '
        'Label58
        '
        Me.Label58.Height = 0.125!
        Me.Label58.HyperLink = Nothing
        Me.Label58.Left = 7.0!
        Me.Label58.Name = "Label58"
        Me.Label58.Style = "font-size: 6.75pt"
        Me.Label58.Text = "CC"
        Me.Label58.Top = 2.75!
        Me.Label58.Width = 0.1875!
        '
        'Label59
        '
        Me.Label59.Height = 0.125!
        Me.Label59.HyperLink = Nothing
        Me.Label59.Left = 7.1875!
        Me.Label59.Name = "Label59"
        Me.Label59.Style = "font-size: 6.75pt; text-align: center"
        Me.Label59.Text = "CC+C2"
        Me.Label59.Top = 2.75!
        Me.Label59.Width = 0.4375!
        '
        'Label60
        '
        Me.Label60.Height = 0.125!
        Me.Label60.HyperLink = Nothing
        Me.Label60.Left = 7.3125!
        Me.Label60.Name = "Label60"
        Me.Label60.Style = "font-size: 6.75pt"
        Me.Label60.Text = "27"
        Me.Label60.Top = 2.5625!
        Me.Label60.Width = 0.1875!
        '
        'Label61
        '
        Me.Label61.Height = 0.125!
        Me.Label61.HyperLink = Nothing
        Me.Label61.Left = 5.0!
        Me.Label61.Name = "Label61"
        Me.Label61.Style = "font-size: 6pt; ddo-char-set: 0"
        Me.Label61.Text = "( /"
        Me.Label61.Top = 2.1875!
        Me.Label61.Width = 0.125!
        '
        'Label62
        '
        Me.Label62.Height = 0.125!
        Me.Label62.HyperLink = Nothing
        Me.Label62.Left = 7.6875!
        Me.Label62.Name = "Label62"
        Me.Label62.Style = "font-size: 6.75pt; text-align: center"
        Me.Label62.Text = "NA-Z"
        Me.Label62.Top = 2.5625!
        Me.Label62.Width = 0.3125!
        '
        'Label63
        '
        Me.Label63.Height = 0.125!
        Me.Label63.HyperLink = Nothing
        Me.Label63.Left = 8.0625!
        Me.Label63.Name = "Label63"
        Me.Label63.Style = "font-size: 6.75pt"
        Me.Label63.Text = "NON"
        Me.Label63.Top = 2.5625!
        Me.Label63.Width = 0.3125!
        '
        'Label64
        '
        Me.Label64.Height = 0.125!
        Me.Label64.HyperLink = Nothing
        Me.Label64.Left = 8.5!
        Me.Label64.Name = "Label64"
        Me.Label64.Style = "font-size: 6.75pt; text-align: center"
        Me.Label64.Text = "REJ"
        Me.Label64.Top = 2.5625!
        Me.Label64.Width = 0.25!
        '
        'Label65
        '
        Me.Label65.Height = 0.125!
        Me.Label65.HyperLink = Nothing
        Me.Label65.Left = 8.0!
        Me.Label65.Name = "Label65"
        Me.Label65.Style = "font-size: 6.75pt; text-align: center"
        Me.Label65.Text = "AG Land"
        Me.Label65.Top = 2.75!
        Me.Label65.Width = 0.4375!
        '
        'Label66
        '
        Me.Label66.Height = 0.125!
        Me.Label66.HyperLink = Nothing
        Me.Label66.Left = 6.125!
        Me.Label66.Name = "Label66"
        Me.Label66.Style = "font-size: 6.75pt; text-align: center"
        Me.Label66.Text = "5"
        Me.Label66.Top = 2.1875!
        Me.Label66.Width = 0.125!
        '
        'Label67
        '
        Me.Label67.Height = 0.125!
        Me.Label67.HyperLink = Nothing
        Me.Label67.Left = 6.125!
        Me.Label67.Name = "Label67"
        Me.Label67.Style = "font-size: 6.75pt; text-align: center"
        Me.Label67.Text = "D"
        Me.Label67.Top = 2.35!
        Me.Label67.Width = 0.125!
        '
        'Label68
        '
        Me.Label68.Height = 0.125!
        Me.Label68.HyperLink = Nothing
        Me.Label68.Left = 6.6875!
        Me.Label68.Name = "Label68"
        Me.Label68.Style = "font-size: 6.75pt"
        Me.Label68.Text = "6"
        Me.Label68.Top = 2.1875!
        Me.Label68.Width = 0.125!
        '
        'Label69
        '
        Me.Label69.Height = 0.125!
        Me.Label69.HyperLink = Nothing
        Me.Label69.Left = 6.563!
        Me.Label69.Name = "Label69"
        Me.Label69.Style = "font-size: 6.75pt"
        Me.Label69.Text = "D+D1"
        Me.Label69.Top = 2.35!
        Me.Label69.Width = 0.3125!
        '
        'Label70
        '
        Me.Label70.Height = 0.125!
        Me.Label70.HyperLink = Nothing
        Me.Label70.Left = 7.0!
        Me.Label70.Name = "Label70"
        Me.Label70.Style = "font-size: 6.75pt; text-align: center"
        Me.Label70.Text = "7"
        Me.Label70.Top = 2.1875!
        Me.Label70.Width = 0.125!
        '
        'Label71
        '
        Me.Label71.Height = 0.125!
        Me.Label71.HyperLink = Nothing
        Me.Label71.Left = 7.0!
        Me.Label71.Name = "Label71"
        Me.Label71.Style = "font-size: 6.75pt"
        Me.Label71.Text = "DC"
        Me.Label71.Top = 2.35!
        Me.Label71.Width = 0.1875!
        '
        'Label72
        '
        Me.Label72.Height = 0.125!
        Me.Label72.HyperLink = Nothing
        Me.Label72.Left = 7.375!
        Me.Label72.Name = "Label72"
        Me.Label72.Style = "font-size: 6.75pt"
        Me.Label72.Text = "8"
        Me.Label72.Top = 2.1875!
        Me.Label72.Width = 0.125!
        '
        'Label73
        '
        Me.Label73.Height = 0.125!
        Me.Label73.HyperLink = Nothing
        Me.Label73.Left = 7.188!
        Me.Label73.Name = "Label73"
        Me.Label73.Style = "font-size: 6.75pt; text-align: center"
        Me.Label73.Text = "DC+DC2"
        Me.Label73.Top = 2.35!
        Me.Label73.Width = 0.5!
        '
        'Label74
        '
        Me.Label74.Height = 0.125!
        Me.Label74.HyperLink = Nothing
        Me.Label74.Left = 7.6875!
        Me.Label74.Name = "Label74"
        Me.Label74.Style = "font-size: 6.75pt; text-align: center"
        Me.Label74.Text = "NA-Z"
        Me.Label74.Top = 2.1875!
        Me.Label74.Width = 0.3125!
        '
        'Label75
        '
        Me.Label75.Height = 0.125!
        Me.Label75.HyperLink = Nothing
        Me.Label75.Left = 8.5!
        Me.Label75.Name = "Label75"
        Me.Label75.Style = "font-size: 6.75pt; text-align: center"
        Me.Label75.Text = "REJ"
        Me.Label75.Top = 2.1875!
        Me.Label75.Width = 0.25!
        '
        'Label76
        '
        Me.Label76.Height = 0.125!
        Me.Label76.HyperLink = Nothing
        Me.Label76.Left = 8.0625!
        Me.Label76.Name = "Label76"
        Me.Label76.Style = "font-size: 6.75pt; text-align: center"
        Me.Label76.Text = "AG"
        Me.Label76.Top = 2.1875!
        Me.Label76.Width = 0.25!
        '
        'Label77
        '
        Me.Label77.Height = 0.125!
        Me.Label77.HyperLink = Nothing
        Me.Label77.Left = 8.063!
        Me.Label77.Name = "Label77"
        Me.Label77.Style = "font-size: 6.75pt"
        Me.Label77.Text = "LAND"
        Me.Label77.Top = 2.35!
        Me.Label77.Width = 0.3125!
        '
        'Label82
        '
        Me.Label82.Height = 0.1875!
        Me.Label82.HyperLink = Nothing
        Me.Label82.Left = 4.5!
        Me.Label82.Name = "Label82"
        Me.Label82.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label82.Text = "Remarks"
        Me.Label82.Top = 5.565001!
        Me.Label82.Width = 0.625!
        '
        'Line27
        '
        Me.Line27.Height = 0.0!
        Me.Line27.Left = 4.6875!
        Me.Line27.LineWeight = 1.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 5.96!
        Me.Line27.Width = 5.25!
        Me.Line27.X1 = 4.6875!
        Me.Line27.X2 = 9.9375!
        Me.Line27.Y1 = 5.96!
        Me.Line27.Y2 = 5.96!
        '
        'Line28
        '
        Me.Line28.Height = 0.0!
        Me.Line28.Left = 4.6875!
        Me.Line28.LineWeight = 1.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 6.27!
        Me.Line28.Width = 5.25!
        Me.Line28.X1 = 4.6875!
        Me.Line28.X2 = 9.9375!
        Me.Line28.Y1 = 6.27!
        Me.Line28.Y2 = 6.27!
        '
        'Line29
        '
        Me.Line29.Height = 0.0!
        Me.Line29.Left = 4.6875!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 6.58!
        Me.Line29.Width = 5.25!
        Me.Line29.X1 = 4.6875!
        Me.Line29.X2 = 9.9375!
        Me.Line29.Y1 = 6.58!
        Me.Line29.Y2 = 6.58!
        '
        'Line30
        '
        Me.Line30.Height = 0.0!
        Me.Line30.Left = 4.6875!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 6.89!
        Me.Line30.Width = 5.25!
        Me.Line30.X1 = 4.6875!
        Me.Line30.X2 = 9.9375!
        Me.Line30.Y1 = 6.89!
        Me.Line30.Y2 = 6.89!
        '
        'Line31
        '
        Me.Line31.Height = 0.0!
        Me.Line31.Left = 4.687!
        Me.Line31.LineWeight = 1.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 7.197001!
        Me.Line31.Width = 5.25!
        Me.Line31.X1 = 4.687!
        Me.Line31.X2 = 9.937!
        Me.Line31.Y1 = 7.197001!
        Me.Line31.Y2 = 7.197001!
        '
        'TextBox6
        '
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "RecordDateTime"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 4.25!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.OutputFormat = resources.GetString("TextBox6.OutputFormat")
        Me.TextBox6.Style = "white-space: nowrap"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 1.0625!
        Me.TextBox6.Width = 1.1875!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "RecordDateTime"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 6.125!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.OutputFormat = resources.GetString("TextBox7.OutputFormat")
        Me.TextBox7.Text = Nothing
        Me.TextBox7.Top = 0.5625!
        Me.TextBox7.Width = 0.625!
        '
        'txtTransferFee
        '
        Me.txtTransferFee.DataField = "TransferFee"
        Me.txtTransferFee.Height = 0.1875!
        Me.txtTransferFee.Left = 1.6865!
        Me.txtTransferFee.Name = "txtTransferFee"
        Me.txtTransferFee.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtTransferFee.Text = Nothing
        Me.txtTransferFee.Top = 4.545001!
        Me.txtTransferFee.Width = 1.125!
        '
        'lblMoreLegals
        '
        Me.lblMoreLegals.Height = 0.1875!
        Me.lblMoreLegals.HyperLink = Nothing
        Me.lblMoreLegals.Left = 1.3745!
        Me.lblMoreLegals.Name = "lblMoreLegals"
        Me.lblMoreLegals.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.lblMoreLegals.Text = "[More...see attachment]"
        Me.lblMoreLegals.Top = 5.235001!
        Me.lblMoreLegals.Visible = False
        Me.lblMoreLegals.Width = 1.6875!
        '
        'txtOtherSellerAddress
        '
        Me.txtOtherSellerAddress.DataField = "OtherGrantorInfo"
        Me.txtOtherSellerAddress.Height = 0.4375!
        Me.txtOtherSellerAddress.Left = 1.1875!
        Me.txtOtherSellerAddress.Name = "txtOtherSellerAddress"
        Me.txtOtherSellerAddress.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtOtherSellerAddress.Text = Nothing
        Me.txtOtherSellerAddress.Top = 2.25!
        Me.txtOtherSellerAddress.Width = 1.9375!
        '
        'txtOtherPurchaserAddress
        '
        Me.txtOtherPurchaserAddress.DataField = "OtherGranteeInfo"
        Me.txtOtherPurchaserAddress.Height = 0.4375!
        Me.txtOtherPurchaserAddress.Left = 1.1875!
        Me.txtOtherPurchaserAddress.Name = "txtOtherPurchaserAddress"
        Me.txtOtherPurchaserAddress.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtOtherPurchaserAddress.Text = Nothing
        Me.txtOtherPurchaserAddress.Top = 3.625!
        Me.txtOtherPurchaserAddress.Width = 2.3125!
        '
        'lblExtraLegals
        '
        Me.lblExtraLegals.Height = 0.1875!
        Me.lblExtraLegals.HyperLink = Nothing
        Me.lblExtraLegals.Left = 5.625!
        Me.lblExtraLegals.Name = "lblExtraLegals"
        Me.lblExtraLegals.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.lblExtraLegals.Text = "[More...see attachment]"
        Me.lblExtraLegals.Top = 5.4375!
        Me.lblExtraLegals.Visible = False
        Me.lblExtraLegals.Width = 1.75!
        '
        'txtMoreLegals
        '
        Me.txtMoreLegals.DataField = "Attachment"
        Me.txtMoreLegals.Height = 0.1875!
        Me.txtMoreLegals.Left = 1.374!
        Me.txtMoreLegals.Name = "txtMoreLegals"
        Me.txtMoreLegals.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtMoreLegals.Text = Nothing
        Me.txtMoreLegals.Top = 5.235001!
        Me.txtMoreLegals.Width = 1.9375!
        '
        'Label41
        '
        Me.Label41.Height = 0.1979167!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 0.062!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-size: 9pt; font-weight: bold; ddo-char-set: 0"
        Me.Label41.Text = "Doc Number"
        Me.Label41.Top = 0.563!
        Me.Label41.Width = 0.938!
        '
        'txtDocNum
        '
        Me.txtDocNum.DataField = "DocNumber"
        Me.txtDocNum.Height = 0.188!
        Me.txtDocNum.Left = 1.062!
        Me.txtDocNum.Name = "txtDocNum"
        Me.txtDocNum.Style = "font-size: 9pt; ddo-char-set: 0"
        Me.txtDocNum.Text = Nothing
        Me.txtDocNum.Top = 0.563!
        Me.txtDocNum.Width = 1.938!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.0625!
        Me.txtPageCount.Left = 1.75!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.0!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'txtPages
        '
        Me.txtPages.Height = 0.0625!
        Me.txtPages.Left = 1.3125!
        Me.txtPages.Name = "txtPages"
        Me.txtPages.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPages.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPages.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPages.Text = Nothing
        Me.txtPages.Top = 0.0!
        Me.txtPages.Visible = False
        Me.txtPages.Width = 0.375!
        '
        'txtAttachments
        '
        Me.txtAttachments.Height = 0.0625!
        Me.txtAttachments.Left = 8.5625!
        Me.txtAttachments.Name = "txtAttachments"
        Me.txtAttachments.Text = Nothing
        Me.txtAttachments.Top = 0.0!
        Me.txtAttachments.Visible = False
        Me.txtAttachments.Width = 0.9375!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtAttachments, Me.txtPages, Me.txtPageCount})
        Me.PageFooter1.Height = 0.02083333!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'Line26
        '
        Me.Line26.Height = 0.0009999871!
        Me.Line26.Left = 7.687!
        Me.Line26.LineWeight = 1.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0.7500001!
        Me.Line26.Width = 2.25!
        Me.Line26.X1 = 7.687!
        Me.Line26.X2 = 9.937!
        Me.Line26.Y1 = 0.7500001!
        Me.Line26.Y2 = 0.751!
        '
        'Line32
        '
        Me.Line32.Height = 0.0!
        Me.Line32.Left = 6.563!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 1.0!
        Me.Line32.Width = 3.374!
        Me.Line32.X1 = 6.563!
        Me.Line32.X2 = 9.937!
        Me.Line32.Y1 = 1.0!
        Me.Line32.Y2 = 1.0!
        '
        'Line33
        '
        Me.Line33.Height = 0.0!
        Me.Line33.Left = 7.125!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 1.25!
        Me.Line33.Width = 2.812!
        Me.Line33.X1 = 7.125!
        Me.Line33.X2 = 9.937!
        Me.Line33.Y1 = 1.25!
        Me.Line33.Y2 = 1.25!
        '
        'Line34
        '
        Me.Line34.Height = 0.0!
        Me.Line34.Left = 6.562!
        Me.Line34.LineWeight = 1.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 1.5!
        Me.Line34.Width = 1.0!
        Me.Line34.X1 = 6.562!
        Me.Line34.X2 = 7.562!
        Me.Line34.Y1 = 1.5!
        Me.Line34.Y2 = 1.5!
        '
        'Line35
        '
        Me.Line35.Height = 0.0!
        Me.Line35.Left = 8.063001!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 1.5!
        Me.Line35.Width = 0.8540001!
        Me.Line35.X1 = 8.063001!
        Me.Line35.X2 = 8.917001!
        Me.Line35.Y1 = 1.5!
        Me.Line35.Y2 = 1.5!
        '
        'Line36
        '
        Me.Line36.Height = 0.0!
        Me.Line36.Left = 9.437!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 1.5!
        Me.Line36.Width = 0.5!
        Me.Line36.X1 = 9.437!
        Me.Line36.X2 = 9.937!
        Me.Line36.Y1 = 1.5!
        Me.Line36.Y2 = 1.5!
        '
        'Line37
        '
        Me.Line37.Height = 0.0!
        Me.Line37.Left = 6.0!
        Me.Line37.LineWeight = 1.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0.7500001!
        Me.Line37.Width = 1.311!
        Me.Line37.X1 = 6.0!
        Me.Line37.X2 = 7.311!
        Me.Line37.Y1 = 0.7500001!
        Me.Line37.Y2 = 0.7500001!
        '
        'rptPT55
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
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExemption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPurchaser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPurchaserAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSellerAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSeller2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPurchaser2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTransferFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMoreLegals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOtherSellerAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOtherPurchaserAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblExtraLegals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMoreLegals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAttachments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

End Class
End Namespace
