Imports System.Data.OleDb

Namespace BrateNo
''' <summary>
''' Grantee index with one detail per document party. It runs per-row queries for the other parties,
''' related documents and legals, with optional letter page breaks and duplex headers.
''' </summary>
Public Class rptIndexByGrantee
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Index of the next row to read from the Documents table in Detail_Format.
    ''' </summary>
    Dim mRow As Integer = 0
    ''' <summary>
    ''' Set by the caller. When True, Detail_Format forces a new page before the group header on a
    ''' change of initial, and PageHeader_Format prints the initial in txtLetter. When False,
    ''' txtLetter is blank.
    ''' </summary>
    Public PageBreakByLetter As Boolean
    ''' <summary>
    ''' When True, Detail_Format alternates each detail between grey (220, 220, 220) and white. When
    ''' False, the Line1 rule above each detail is shown instead.
    ''' </summary>
    Public DoShading As Boolean
    ''' <summary>
    ''' The collateral label and text show only when this is True and the current Documents row has
    ''' a non-blank Collateral value.
    ''' </summary>
    Public ShowCollateralInfo As Boolean
    ''' <summary>
    ''' The legals subreport shows only when this is True and the legals query for the row returned
    ''' at least one record.
    ''' </summary>
    Public ShowLegals As Boolean
    ''' <summary>
    ''' Copied once into lblCriteria in ReportStart. Changing it after the run starts has no effect
    ''' on the header.
    ''' </summary>
    Public CriteriaString As String
    ''' <summary>
    ''' Turns on the odd/even page logic in PageStart, Detail_Format and Detail_AfterPrint. When
    ''' False, the header is never hidden and GroupKeepTogether keeps its designer value,
    ''' FirstDetail.
    ''' </summary>
    Public bDuplex As Boolean
    ''' <summary>
    ''' Copied into Detail.KeepTogether at the end of every Detail_Format, so it overrides the
    ''' designer's True for every row.
    ''' </summary>
    Public bKeepTogether As Boolean = True


    ''' <summary>
    ''' Incremented once for each Documents row that Detail_Format actually reads.
    ''' </summary>
    Dim iDocCount As Integer
    ''' <summary>
    ''' Counts page footers as they print.
    ''' </summary>
    Dim iPageCount As Integer = 0
    ''' <summary>
    ''' Incremented in PageStart and reset to 0 in ReportStart, so the first page is 1. Its parity
    ''' drives every duplex choice: header hiding, pbDuplex, and GroupKeepTogether.
    ''' </summary>
    Dim iCurrentPageNumber As Integer = 0
    Dim colGroupStartPages As New Collection
    ''' <summary>
    ''' The designer leaves this rule hidden. Only Detail_Format shows it, and only when DoShading
    ''' is False.
    ''' </summary>
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtCollateral As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents lblCollateral As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Sits at the top of the detail (Top = 0), so when enabled it breaks before this row's
    ''' content. Detail_Format disables it on every row and enables it only in the duplex even-page
    ''' case.
    ''' </summary>
    Friend WithEvents pbDuplex As GrapeCity.ActiveReports.SectionReportModel.PageBreak
    ''' <summary>
    ''' Grouped on the bound field granteeinitial, so a new group starts whenever that value
    ''' changes. The designer sets it to keep the header with the first detail.
    ''' </summary>
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents BookReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label15 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label12 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label14 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' The only control in GroupHeader1. Its text colour is Transparent, so it takes up about 0.06
    ''' inch but prints nothing visible.
    ''' </summary>
    Friend WithEvents lblBlank As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents subLegals As GrapeCity.ActiveReports.SectionReportModel.SubReport
    ''' <summary>
    ''' The uppercase first character of the grantee text when a page starts. It is "" when that
    ''' text is blank, because Left returns "" for an empty string.
    ''' </summary>
    Dim sLetter As String
    Private WithEvents txtVol As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblVol As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Updated to sLetter at the end of every Detail_Format. It starts as Nothing, which VB string
    ''' comparison treats as equal to "".
    ''' </summary>
    Dim sPrevLetter As String
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader = Nothing
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail = Nothing
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter = Nothing
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtGrantee As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox9 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox10 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox11 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private subRelateTo As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private SubGrantors As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private txtDocID As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPartyID As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private subGrantees As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private subRelateFrom As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' Both page-count boxes are hidden. They exist only to supply the numbers joined into
    ''' txtPageOf in PageFooter_BeforePrint.
    ''' </summary>
    Private txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtLetter As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' Subreport controls leave InitializeComponent with Report = Nothing. ReportStart must
    ''' therefore supply subRelateTo and subRelateFrom, because Detail_Format only swaps their
    ''' DataSource.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptIndexByGrantee))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.txtGrantee = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox9 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox10 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBox11 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.subRelateTo = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.SubGrantors = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.txtDocID = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPartyID = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.subGrantees = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.subRelateFrom = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.txtCollateral = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.lblCollateral = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.pbDuplex = New GrapeCity.ActiveReports.SectionReportModel.PageBreak
        Me.subLegals = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.txtVol = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.BookReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.PageReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label15 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label12 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label14 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblVol = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblBlank = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtLetter = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPartyID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBlank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLetter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtGrantee, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.TextBox8, Me.TextBox9, Me.TextBox10, Me.TextBox11, Me.subRelateTo, Me.SubGrantors, Me.txtDocID, Me.txtPartyID, Me.subGrantees, Me.subRelateFrom, Me.Line1, Me.txtCollateral, Me.lblCollateral, Me.pbDuplex, Me.subLegals, Me.txtVol})
        Me.Detail.Height = 0.8503333!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'txtGrantee
        '
        Me.txtGrantee.DataField = "Grantee"
        Me.txtGrantee.Height = 0.1875!
        Me.txtGrantee.Left = 0.062!
        Me.txtGrantee.Name = "txtGrantee"
        Me.txtGrantee.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.txtGrantee.Text = Nothing
        Me.txtGrantee.Top = 0.01!
        Me.txtGrantee.Width = 1.75!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "Type"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 3.352!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox2.Text = "Type"
        Me.TextBox2.Top = 0.01!
        Me.TextBox2.Width = 1.398!
        '
        'TextBox3
        '
        Me.TextBox3.CanShrink = True
        Me.TextBox3.DataField = "UCCDesc"
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 3.625!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBox3.Text = "Description"
        Me.TextBox3.Top = 0.198!
        Me.TextBox3.Width = 1.4375!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "DocNumber"
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 4.772!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox4.Text = "DocNumber"
        Me.TextBox4.Top = 0.01!
        Me.TextBox4.Width = 0.9380002!
        '
        'TextBox5
        '
        Me.TextBox5.CanShrink = True
        Me.TextBox5.DataField = "FileNumber"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 5.125!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox5.Text = "FileNumber"
        Me.TextBox5.Top = 0.198!
        Me.TextBox5.Width = 0.6875!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "Book"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 6.479!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox6.Text = "8888888888"
        Me.TextBox6.Top = 0.01!
        Me.TextBox6.Width = 0.7079997!
        '
        'TextBox7
        '
        Me.TextBox7.CanShrink = True
        Me.TextBox7.DataField = "ConsiderationMortgage"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 5.812!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.OutputFormat = resources.GetString("TextBox7.OutputFormat")
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox7.Text = "Consideration"
        Me.TextBox7.Top = 0.197!
        Me.TextBox7.Width = 1.055!
        '
        'TextBox8
        '
        Me.TextBox8.DataField = "Page"
        Me.TextBox8.Height = 0.1875!
        Me.TextBox8.Left = 7.25!
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox8.Text = "8888888888"
        Me.TextBox8.Top = 0.01!
        Me.TextBox8.Width = 0.6760001!
        '
        'TextBox9
        '
        Me.TextBox9.DataField = "DocumentDate"
        Me.TextBox9.Height = 0.1875!
        Me.TextBox9.Left = 8.072001!
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.OutputFormat = resources.GetString("TextBox9.OutputFormat")
        Me.TextBox9.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox9.Text = "DocDate"
        Me.TextBox9.Top = 0.0!
        Me.TextBox9.Width = 0.75!
        '
        'TextBox10
        '
        Me.TextBox10.CanShrink = True
        Me.TextBox10.DataField = "RecordDateTime"
        Me.TextBox10.Height = 0.1875!
        Me.TextBox10.Left = 6.867!
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.OutputFormat = resources.GetString("TextBox10.OutputFormat")
        Me.TextBox10.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox10.Text = "RecDateTime"
        Me.TextBox10.Top = 0.197!
        Me.TextBox10.Width = 1.552999!
        '
        'TextBox11
        '
        Me.TextBox11.DataField = "ReleasedBy"
        Me.TextBox11.Height = 0.1875!
        Me.TextBox11.Left = 8.874001!
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox11.Text = "RelsdBy"
        Me.TextBox11.Top = 0.01!
        Me.TextBox11.Width = 1.063!
        '
        'subRelateTo
        '
        Me.subRelateTo.CloseBorder = False
        Me.subRelateTo.Height = 0.063!
        Me.subRelateTo.Left = 0.124!
        Me.subRelateTo.Name = "subRelateTo"
        Me.subRelateTo.Report = Nothing
        Me.subRelateTo.Top = 0.408!
        Me.subRelateTo.Width = 4.813!
        '
        'SubGrantors
        '
        Me.SubGrantors.CloseBorder = False
        Me.SubGrantors.Height = 0.156!
        Me.SubGrantors.Left = 1.937!
        Me.SubGrantors.Name = "SubGrantors"
        Me.SubGrantors.Report = Nothing
        Me.SubGrantors.ReportName = "rptSubParty"
        Me.SubGrantors.Top = 0.01!
        Me.SubGrantors.Width = 1.375!
        '
        'txtDocID
        '
        Me.txtDocID.DataField = "DocID"
        Me.txtDocID.Height = 0.1875!
        Me.txtDocID.Left = 1.8125!
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Style = "ddo-char-set: 0"
        Me.txtDocID.Text = "TextBox"
        Me.txtDocID.Top = 0.0!
        Me.txtDocID.Visible = False
        Me.txtDocID.Width = 0.125!
        '
        'txtPartyID
        '
        Me.txtPartyID.DataField = "PartyID"
        Me.txtPartyID.Height = 0.1875!
        Me.txtPartyID.Left = 1.8125!
        Me.txtPartyID.Name = "txtPartyID"
        Me.txtPartyID.Style = "ddo-char-set: 0"
        Me.txtPartyID.Text = "TextBox"
        Me.txtPartyID.Top = 0.1875!
        Me.txtPartyID.Visible = False
        Me.txtPartyID.Width = 0.125!
        '
        'subGrantees
        '
        Me.subGrantees.CloseBorder = False
        Me.subGrantees.Height = 0.1875!
        Me.subGrantees.Left = 0.062!
        Me.subGrantees.Name = "subGrantees"
        Me.subGrantees.Report = Nothing
        Me.subGrantees.ReportName = "rptSubParty"
        Me.subGrantees.Top = 0.167!
        Me.subGrantees.Width = 1.75!
        '
        'subRelateFrom
        '
        Me.subRelateFrom.CloseBorder = False
        Me.subRelateFrom.Height = 0.063!
        Me.subRelateFrom.Left = 5.062!
        Me.subRelateFrom.Name = "subRelateFrom"
        Me.subRelateFrom.Report = Nothing
        Me.subRelateFrom.Top = 0.408!
        Me.subRelateFrom.Width = 4.813!
        '
        'Line1
        '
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
        'txtCollateral
        '
        Me.txtCollateral.CanShrink = True
        Me.txtCollateral.DataField = "Collateral"
        Me.txtCollateral.Height = 0.1875!
        Me.txtCollateral.Left = 1.062!
        Me.txtCollateral.Name = "txtCollateral"
        Me.txtCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCollateral.Text = Nothing
        Me.txtCollateral.Top = 0.6379999!
        Me.txtCollateral.Width = 8.875!
        '
        'lblCollateral
        '
        Me.lblCollateral.Height = 0.1875!
        Me.lblCollateral.HyperLink = Nothing
        Me.lblCollateral.Left = 0.125!
        Me.lblCollateral.Name = "lblCollateral"
        Me.lblCollateral.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCollateral.Text = "Collateral Info:"
        Me.lblCollateral.Top = 0.642!
        Me.lblCollateral.Width = 0.9375!
        '
        'pbDuplex
        '
        Me.pbDuplex.Height = 0.01!
        Me.pbDuplex.Left = 0.0!
        Me.pbDuplex.Name = "pbDuplex"
        Me.pbDuplex.Size = New System.Drawing.SizeF(6.5!, 0.01!)
        Me.pbDuplex.Top = 0.0!
        Me.pbDuplex.Width = 6.5!
        '
        'subLegals
        '
        Me.subLegals.CloseBorder = False
        Me.subLegals.Height = 0.07299993!
        Me.subLegals.Left = 0.125!
        Me.subLegals.Name = "subLegals"
        Me.subLegals.Report = Nothing
        Me.subLegals.ReportName = ""
        Me.subLegals.Top = 0.501!
        Me.subLegals.Width = 9.75!
        '
        'txtVol
        '
        Me.txtVol.DataField = "VolCert"
        Me.txtVol.Height = 0.187!
        Me.txtVol.Left = 5.75!
        Me.txtVol.Name = "txtVol"
        Me.txtVol.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtVol.Text = "8888888888"
        Me.txtVol.Top = 0.0!
        Me.txtVol.Width = 0.6880002!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line, Me.Label, Me.lblCriteria, Me.lblCountyName, Me.lblDate, Me.Line2, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.BookReportLabel, Me.Label8, Me.PageReportLabel, Me.Label11, Me.Label10, Me.Label15, Me.Label12, Me.Label13, Me.Label14, Me.lblVol})
        Me.PageHeader.Height = 0.9479166!
        Me.PageHeader.Name = "PageHeader"
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.5!
        Me.Line.Width = 9.9375!
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 9.9375!
        Me.Line.Y1 = 0.5!
        Me.Line.Y2 = 0.5!
        '
        'Label
        '
        Me.Label.Height = 0.3125!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0625!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Index Report By Grantee"
        Me.Label.Top = 0.0!
        Me.Label.Width = 2.5625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.2!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.25!
        Me.lblCriteria.Width = 7.1875!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.2!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 7.375!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.lblCountyName.Text = "County Name"
        Me.lblCountyName.Top = 0.0625!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.1875!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 7.375!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.25!
        Me.lblDate.Width = 2.5625!
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0625!
        Me.Line2.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.9375!
        Me.Line2.Width = 9.875!
        Me.Line2.X1 = 0.0625!
        Me.Line2.X2 = 9.9375!
        Me.Line2.Y1 = 0.9375!
        Me.Line2.Y2 = 0.9375!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0625!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Grantee"
        Me.Label1.Top = 0.75!
        Me.Label1.Width = 1.25!
        '
        'Label2
        '
        Me.Label2.Height = 0.2!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.937!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Grantor"
        Me.Label2.Top = 0.738!
        Me.Label2.Width = 1.375!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.352!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Type"
        Me.Label3.Top = 0.562!
        Me.Label3.Width = 0.6875!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.625!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Description"
        Me.Label4.Top = 0.75!
        Me.Label4.Width = 0.9375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.75!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Doc #"
        Me.Label5.Top = 0.573!
        Me.Label5.Width = 0.6875!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.125!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "FileNo"
        Me.Label6.Top = 0.75!
        Me.Label6.Width = 0.625!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.1875!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 6.479!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.573!
        Me.BookReportLabel.Width = 0.7710004!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 5.812!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label8.Text = "Consid/Mtg Amt"
        Me.Label8.Top = 0.7500001!
        Me.Label8.Width = 1.059!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.1875!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 7.25!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.563!
        Me.PageReportLabel.Width = 0.8220005!
        '
        'Label11
        '
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 6.867!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label11.Text = "RecDateTime"
        Me.Label11.Top = 0.7500001!
        Me.Label11.Width = 1.0!
        '
        'Label10
        '
        Me.Label10.Height = 0.1875!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 8.072001!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "DocDate"
        Me.Label10.Top = 0.562!
        Me.Label10.Width = 0.75!
        '
        'Label15
        '
        Me.Label15.Height = 0.1875!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 8.25!
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label15.Text = "Related"
        Me.Label15.Top = 0.7500001!
        Me.Label15.Visible = False
        Me.Label15.Width = 0.5!
        '
        'Label12
        '
        Me.Label12.Height = 0.1875!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 8.874001!
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label12.Text = "Released By"
        Me.Label12.Top = 0.562!
        Me.Label12.Width = 0.9375!
        '
        'Label13
        '
        Me.Label13.Height = 0.1875!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 9.0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Book"
        Me.Label13.Top = 0.75!
        Me.Label13.Visible = False
        Me.Label13.Width = 0.5!
        '
        'Label14
        '
        Me.Label14.Height = 0.1875!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 9.625!
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label14.Text = "Page"
        Me.Label14.Top = 0.75!
        Me.Label14.Visible = False
        Me.Label14.Width = 0.3125!
        '
        'lblVol
        '
        Me.lblVol.Height = 0.176!
        Me.lblVol.HyperLink = Nothing
        Me.lblVol.Left = 5.75!
        Me.lblVol.Name = "lblVol"
        Me.lblVol.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblVol.Text = "Volume"
        Me.lblVol.Top = 0.5840001!
        Me.lblVol.Width = 0.7289999!
        '
        'lblBlank
        '
        Me.lblBlank.Height = 0.06200001!
        Me.lblBlank.HyperLink = Nothing
        Me.lblBlank.Left = 2.5!
        Me.lblBlank.Name = "lblBlank"
        Me.lblBlank.Style = "color: Transparent; font-family: Tahoma; font-size: 8.25pt; font-weight: normal; " & _
            "text-align: center; vertical-align: middle; ddo-char-set: 0"
        Me.lblBlank.Text = "The next group of records begins on the following page."
        Me.lblBlank.Top = 0.0!
        Me.lblBlank.Width = 5.0!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf, Me.txtLetter})
        Me.PageFooter.Height = 0.4583333!
        Me.PageFooter.Name = "PageFooter"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0625!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.145833!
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
        Me.txtPageCount.Left = 2.645833!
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
        Me.txtPageOf.Left = 8.25!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'txtLetter
        '
        Me.txtLetter.Height = 0.3125!
        Me.txtLetter.Left = 4.75!
        Me.txtLetter.Name = "txtLetter"
        Me.txtLetter.Style = "font-family: Tahoma; font-size: 14.25pt; font-weight: bold; text-align: center; d" & _
            "do-char-set: 0"
        Me.txtLetter.Text = Nothing
        Me.txtLetter.Top = 0.0625!
        Me.txtLetter.Width = 0.5!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblBlank})
        Me.GroupHeader1.DataField = "granteeinitial"
        Me.GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
        Me.GroupHeader1.Height = 0.05208334!
        Me.GroupHeader1.KeepTogether = True
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.KeepTogether = True
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptIndexByGrantee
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
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPartyID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCollateral, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblVol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBlank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLetter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private Sub rptIndexByGrantee_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
    End Sub

    Private Sub rptIndexByGrantee_PageEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PageEnd

    End Sub

    Private Sub rptIndexByGrantee_PageStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PageStart
        iCurrentPageNumber += 1
        ' Takes whatever grantee text is bound when the page starts. sLetter keeps that initial
        ' for every detail formatted on this page.
        sLetter = Left(txtGrantee.Text, 1).ToUpper
        ' Example with duplex on: page 2 starts B after A. B differs from A and 2 is even, so the
        ' header shows. Page 3 is odd, so it is hidden. Page 4 continues B, so it is hidden.
        If bDuplex AndAlso iCurrentPageNumber > 1 Then
            ' In duplex, page 1 always shows the header. Later pages hide it on odd counts, or
            ' when the page continues the previous letter. Without duplex the header is never
            ' toggled.
            If sLetter = sPrevLetter OrElse iCurrentPageNumber Mod 2 <> 0 Then
                HideHeader(True)
            Else
                HideHeader(False)
            End If
        End If
    End Sub

    Private Sub rptIndexByGrantee_ReportEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

    End Sub

    ''' <summary>
    ''' Runs once per report run, before any detail is formatted. It builds the subreports, fills
    ''' the header labels and applies option-driven formats.
    ''' </summary>
    Private Sub rptIndexByGrantee_ReportStart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Dim relRpt As Reports.FeeAndReceptionRelatedInformationSubreport
        Dim FeeReceiptInitInfo As New BrateNo.Common.Reports.InitializationInfo.FeeAndReceptionRelatedInformationSubreportInitializationInfo

        ' The same initialization object is passed to both related-document subreports below, so
        ' they share the book and page captions.
        FeeReceiptInitInfo.BookLabel = BookLabel
        FeeReceiptInitInfo.PageLabel = PageLabel

        ' Each related-documents control gets its own instance, so each keeps its own title.
        relRpt = New Reports.FeeAndReceptionRelatedInformationSubreport(FeeReceiptInitInfo)
        relRpt.SetTitle("Relates To:")
        subRelateTo.Report = relRpt

        relRpt = New Reports.FeeAndReceptionRelatedInformationSubreport(FeeReceiptInitInfo)
        relRpt.SetTitle("Relates From:")
        subRelateFrom.Report = relRpt
        ' The county name comes from the "county_name" application option and is printed
        ' right-aligned at the top of the header.
        lblCountyName.Text = AppOptions.GetOption("county_name")
        ' Taken once at report start, so every page shows the same run date and time, formatted by
        ' the VB named formats for the current culture.
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        lblCriteria.Text = CriteriaString
        ' Detail_Format replaces these three with fresh instances on each row. The instances made
        ' here ensure the controls hold a report before the first row.
        SubGrantors.Report = New rptSubParty
        subGrantees.Report = New rptSubParty
        subLegals.Report = New rptSubIRLegals
        ' Only the exact option value "yes" turns either setting on. Any other value, or a missing
        ' one, leaves it False.
        CType(subLegals.Report, rptSubIRLegals).SubdivisionOnly = (AppOptions.GetOption("lgl_subdiv_only") = "yes")
        CType(subLegals.Report, rptSubIRLegals).UseStr = (AppOptions.GetOption("use_str") = "yes")
        ' Reset here so that running the report again restarts the odd/even page count used for
        ' duplex.
        iCurrentPageNumber = 0
        ' Recording time prints with or without seconds, depending on the option.
        If AppOptions.GetOption("use_long_time_format") = "yes" Then
            ' With seconds, a time prints as 2:05:09 PM. The short form prints 2:05 PM.
            TextBox10.OutputFormat = "M/d/yyyy h:mm:ss tt"
        Else
            TextBox10.OutputFormat = "M/d/yyyy h:mm tt"
        End If
        ' The caption and the field are shown or hidden together. HideHeader rechecks ShowVolCert,
        ' so unhiding the header never brings back a volume caption that is switched off here.
        If ShowVolCert Then
            lblVol.Visible = True
            lblVol.Text = VolCertLabel
            txtVol.Visible = True
        Else
            lblVol.Visible = False
            txtVol.Visible = False
        End If

        ' Column captions use the same book and page labels that are passed to the
        ' related-documents subreports.
        BookReportLabel.Text = BookLabel
        PageReportLabel.Text = PageLabel
    End Sub

    Private Sub Detail_AfterPrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.AfterPrint
        ' Compares the letter captured at page start with the row just printed. For duplex, this
        ' sets how the next group header keeps with its first detail.
        If sLetter <> Left(txtGrantee.Text, 1).ToUpper Then
            ' Example with duplex on: a row with initial C prints on a page that started with B.
            ' On an even page count, GroupKeepTogether ends as None. On an odd count, it goes back
            ' to FirstDetail.
            If bDuplex Then
                GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
                If iCurrentPageNumber Mod 2 = 0 Then
                Else
                    GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
                End If
            End If
        Else
            ' When the printed row has the same initial as the page start, the group header is
            ' never tied to its first detail in duplex.
            If bDuplex Then
                GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
            End If
        End If
    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint
    End Sub

    ''' <summary>
    ''' Runs once per bound row. It reads DocID and PartyID from the hidden text boxes, runs five
    ''' queries over one new OleDb connection, and binds the results to the subreports. It then sets
    ''' visibility, page breaks, shading and a bookmark.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.Format
        Dim row As DataRow = Nothing
        Dim cn As New System.Data.OleDb.OleDbConnection
        Dim cd As New System.Data.OleDb.OleDbCommand
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim dtSubGrantors As New System.Data.DataTable
        Dim dtSubGrantees As New DataTable
        Dim dtRelByThis As New DataTable
        Dim dtRelAllReverse As New DataTable
        Dim dtSubLegals As New DataTable
        Dim lDocID As Long
        Dim lPartyID As Long

        ' DocID is the key for all five queries below, including the reverse lookup that matches
        ' it against RelatedDocID.
        lDocID = CLng(txtDocID.Value)
        ' Val on the text with "" appended gives 0 for a blank PartyID, so the exclusion above
        ' then matches no real party.
        lPartyID = Val(txtPartyID.Text & "")

        ' Reset on every row, so the extra break fires only on the row that starts a new letter.
        pbDuplex.Enabled = False

        Dim Page As Integer = PageNumber

        ' mRow walks the Documents table alongside the bound rows. The child queries use the DocID
        ' and PartyID read from the hidden text boxes, not from this row.
        If DataSource.Tables("Documents").Rows.Count > mRow Then
            ' The Documents row is used only for the Collateral check and the bookmark text. All
            ' query keys come from the bound text boxes.
            row = DataSource.Tables("Documents").Rows.Item(mRow)
            iDocCount += 1

            ' A connection is opened and closed for every detail row. The one command and adapter
            ' are reused for each query by changing CommandText.
            cn.ConnectionString = DBConStr
            cn.Open()
            cd.Connection = cn
            ' Leaves out the party this row is indexed under, so only the other parties of the
            ' same type are listed beneath it.
            cd.CommandText = "Select DocID, PartyName From Parties Where DocID = " & lDocID & " And PartyType = 2 AND PartyID <> " & lPartyID & " Order by SortOrder"

            da.SelectCommand = cd
            ' Fill adds rows to the table passed in. Each query has its own table, declared fresh
            ' in this call, so no rows carry over from the previous detail.
            da.Fill(dtSubGrantors)


            ' Every PartyType 1 party on the document is listed, with no party excluded. This
            ' differs from the PartyType 2 query above.
            cd.CommandText = "Select DocID, PartyName From Parties Where DocID = " & lDocID & " And PartyType = 1 Order by SortOrder"
            da.SelectCommand = cd
            da.Fill(dtSubGrantees)

            ' The first half lists relations typed in by hand (RelatedDocID <= 0), with a blank
            ' instrument name. The second half looks up linked documents for their number, primary
            ' book and page, and instrument.
            Dim strRelsTo As String = _
                "Select RelatedDocs.DocID, RelatedDocs.RelatedDocNumber AS DocumentNumber, RelatedDocs.RelatedBook AS Book, RelatedDocs.RelatedPage AS Page, '' AS InstrumentName, PrimaryID " & _
                "FROM RelatedDocs " & _
                "WHERE RelatedDocs.DocID = " & lDocID & " AND RelatedDocs.RelatedDocID <= 0 " & _
                "UNION " & _
                "SELECT RelatedDocs.DocID, Documents.DocNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name AS InstrumentName, PrimaryID " & _
                "FROM RelatedDocs " & _
                "INNER JOIN Documents ON RelatedDocs.RelatedDocID = Documents.DocID " & _
                "LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
                "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                "WHERE RelatedDocs.DocID = " & lDocID

            ' This query carries the <TRUE /> token and goes through SQLCompat. The legals query
            ' below has no such token and is run as written.
            cd.CommandText = SQLCompat(strRelsTo)
            ' UNION, unlike UNION ALL, drops rows that are identical in both halves, so a relation
            ' returned by both halves is listed once.
            da.SelectCommand = cd
            ' These are the documents that this document points to. They are bound to subRelateTo.
            da.Fill(dtRelByThis)

            ' Number, book and page are left-padded with zeros to a fixed width so text values
            ' sort in numeric order: '9' becomes 19 zeros + '9', which sorts before 18 zeros +
            ' '10'. RIGHT keeps only the last 20, 30 or 10 characters.
            Dim strRelsFrom As String = _
                "SELECT RelatedDocs.RelatedDocID AS DocID, Documents.DocNumber as DocumentNumber, DocInstruments.Book, DocInstruments.Page, Instruments.Name as InstrumentName, PrimaryID, RIGHT('00000000000000000000' + Documents.DocNumber, 20) AS DocOrder, RIGHT('00000000000000000000' + RelatedDocs.RelatedDocNumber, 20) AS RelatedDocOrder, RIGHT('000000000000000000000000000000' + RelatedDocs.RelatedBook, 30) AS BookOrder, RIGHT('0000000000' + RelatedDocs.RelatedPage, 10) AS PageOrder " & _
                "FROM RelatedDocs " & _
                "INNER JOIN Documents ON RelatedDocs.DocID = Documents.DocID " & _
                "LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
                "LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                "WHERE RelatedDocs.RelatedDocID IN (" & lDocID & ") " & _
                "ORDER BY Documents.RecordDateTime, DocOrder, RelatedDocOrder, BookOrder, PageOrder"

            ' This is the reverse direction: documents whose RelatedDocs entries point at this
            ' DocID. They are ordered by recording time, then by the padded number, book and page
            ' keys.
            cd.CommandText = SQLCompat(strRelsFrom)
            da.SelectCommand = cd
            da.Fill(dtRelAllReverse)

            ' An AbstractNumber of 0 is returned as NULL so it prints blank.
            cd.CommandText = "SELECT Legals.DocID, Legals.Block, Legals.Lot, Legals.Twp, Legals.Rge, Legals.Sec, Legals.Legal, Legals.Notes, Legals.Custom1, Legals.Custom2, " & _
                "Legals.Custom3, Cities.CityName, Subdivisions.SubdivisionName, CASE WHEN Legals.AbstractNumber = 0 THEN NULL ELSE Legals.AbstractNumber END As AbstractNumber, Legals.SurveyName " & _
                "FROM (Legals " & _
                "LEFT JOIN Cities ON Legals.CityID = Cities.CityID) " & _
                "LEFT JOIN Subdivisions ON Legals.SubdivisionID = Subdivisions.SubdivisionID " & _
                "WHERE Legals.DocID = " & lDocID & " " & _
                "ORDER BY Legals.Sort"
            da.SelectCommand = cd
            ' Legals are listed in the stored Legals.Sort order, with city and subdivision names
            ' joined in when present.
            da.Fill(dtSubLegals)


            ' The connection is closed before binding. The filled DataTables are disconnected, so
            ' the subreports can still read them.
            cd.Dispose()
            cn.Close()
            cn.Dispose()


            ' The variable names are crossed: dtSubGrantors holds the PartyType 2 parties other
            ' than this row's own party, and they are listed under the row's name in the first
            ' column.
            subGrantees.Report = New rptSubParty
            ' A new instance is made for each row, so each detail's party list binds only its own
            ' table.
            subGrantees.Report.DataSource = dtSubGrantors


            ' dtSubGrantees holds the PartyType 1 parties, and they fill the control placed under
            ' the Grantor heading.
            SubGrantors.Report = New rptSubParty
            SubGrantors.Report.DataSource = dtSubGrantees

            ' These two keep the instances made in ReportStart and only receive new data, so their
            ' "Relates To:" and "Relates From:" titles stay set.
            subRelateTo.Report.DataSource = dtRelByThis
            subRelateFrom.Report.DataSource = dtRelAllReverse

            ' The legals subreport is rebuilt for each row from the current options, replacing the
            ' one made in ReportStart.
            If AppOptions.GetOption("use_metes") = "yes" Then
                ' The metes variant receives only SubdivisionOnly. UseStr is set on the standard
                ' legals subreport alone.
                subLegals.Report = New rptSubIRLegalsMetes
                CType(subLegals.Report, rptSubIRLegalsMetes).SubdivisionOnly = (AppOptions.GetOption("lgl_subdiv_only") = "yes")
            Else
                subLegals.Report = New rptSubIRLegals
                CType(subLegals.Report, rptSubIRLegals).SubdivisionOnly = (AppOptions.GetOption("lgl_subdiv_only") = "yes")
                CType(subLegals.Report, rptSubIRLegals).UseStr = (AppOptions.GetOption("use_str") = "yes")
            End If
            subLegals.Report.DataSource = dtSubLegals

            ' Empty subreports are hidden so the shrinkable detail can close up the space.
            If ShowLegals AndAlso dtSubLegals.Rows.Count > 0 Then
                subLegals.Visible = True
            Else
                subLegals.Visible = False
            End If

            If dtRelByThis.Rows.Count > 0 Then
                subRelateTo.Visible = True
            Else
                subRelateTo.Visible = False
            End If
            If dtRelAllReverse.Rows.Count > 0 Then
                subRelateFrom.Visible = True
            Else
                subRelateFrom.Visible = False
            End If

            ' Advanced only after a row was read, so shading alternates by document: the first row
            ' has mRow = 1 and prints white, the second has mRow = 2 and prints grey.
            mRow += 1
        End If
        ' Adding "" turns a null Collateral field into a blank string, so it counts as having no
        ' collateral. A row of Nothing, once mRow has passed the table's end, also hides both
        ' controls.
        If ShowCollateralInfo AndAlso Not row Is Nothing AndAlso row("Collateral") & "" <> "" Then
            txtCollateral.Visible = True
            lblCollateral.Visible = True
        Else
            txtCollateral.Visible = False
            lblCollateral.Visible = False
        End If
        ' sLetter is taken at page start, and sPrevLetter is the letter of the last formatted
        ' detail. A difference marks the first row of a new initial.
        If PageBreakByLetter Then
            ' Example: the previous detail was under A and this page started with B, so the group
            ' header is forced onto a new page.
            If sLetter <> sPrevLetter Then
                GroupHeader1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.Before
                If bDuplex Then
                    GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
                    ' When the page count is even, the detail's own page break is also turned on.
                    ' When it is odd, the group instead keeps its header with the first detail.
                    If iCurrentPageNumber Mod 2 = 0 Then
                        ' pbDuplex is at the top of the detail, so this extra break comes in
                        ' addition to the group header's NewPage.Before on the same letter change.
                        pbDuplex.Enabled = True
                    Else
                        GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.FirstDetail
                    End If
                End If
            Else
                ' Only the detail's own NewPage is cleared here. The group header's NewPage value
                ' is left as it is.
                Detail.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.None
                If bDuplex Then
                    GroupHeader1.GroupKeepTogether = GrapeCity.ActiveReports.SectionReportModel.GroupKeepTogether.None
                End If
            End If
        End If
        If DoShading Then
            ' This tests whether mRow is even. For example, mRow = 3 gives 1.5 against Int = 1, so
            ' the row prints white. If no row was read, mRow is unchanged and the previous colour
            ' repeats.
            If mRow / 2 = Int(mRow / 2) Then
                Detail.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail.BackColor = Color.White
            End If
        Else
            ' Without shading, the top rule separates the rows instead.
            Line1.Visible = True
        End If
        If Not row Is Nothing Then
            ' Adds one bookmark per detail. A document indexed under several grantees therefore
            ' gets several "Doc #" entries.
            Detail.AddBookmark("Doc #" & row("DocNumber"))
        End If
        ' Lets the caller allow a long entry to split across pages.
        Detail.KeepTogether = bKeepTogether
        ' Must run last, so the next row compares against this one.
        sPrevLetter = sLetter
    End Sub

    ''' <summary>
    ''' Hide True blanks the titles, criteria, date, county, column captions, rules and page letter.
    ''' The footer is left untouched.
    ''' </summary>
    Public Sub HideHeader(ByVal Hide As Boolean)
        ' Called only from PageStart when duplex is on. Every control is set to the same
        ' visibility, except the volume caption.
        Label.Visible = Not Hide
        lblDate.Visible = Not Hide
        lblCountyName.Visible = Not Hide
        lblCriteria.Visible = Not Hide
        Line.Visible = Not Hide
        Label1.Visible = Not Hide
        Label2.Visible = Not Hide
        Label3.Visible = Not Hide
        Label4.Visible = Not Hide
        Label5.Visible = Not Hide
        Label6.Visible = Not Hide
        BookReportLabel.Visible = Not Hide
        Label8.Visible = Not Hide
        PageReportLabel.Visible = Not Hide
        Label10.Visible = Not Hide
        Label11.Visible = Not Hide
        Label12.Visible = Not Hide
        Label13.Visible = Not Hide
        Label14.Visible = Not Hide
        Label15.Visible = Not Hide
        Line2.Visible = Not Hide
        ' txtLetter is in the page footer, so hiding the header also blanks the footer's letter.
        ' The page-of text and the picture stay visible.
        txtLetter.Visible = Not Hide
        ' The volume caption shows only when the header is shown and ShowVolCert is on. Unhiding
        ' can therefore never reveal a column that ReportStart switched off.
        lblVol.Visible = (Not Hide) AndAlso ShowVolCert
    End Sub

    Private Sub PageFooter_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        ' txtPage is a running page count over the whole report and gives the current page;
        ' txtPageCount gives the total, for example "Page 3 of 12".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
        iPageCount += 1
    End Sub

    Private Sub PageFooter_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter.Format
    End Sub

    Private Sub PageHeader_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint

    End Sub

    ''' <summary>
    ''' Runs for each page. The page letter is recomputed from the bound grantee, independently of
    ''' the sLetter captured in PageStart.
    ''' </summary>
    Private Sub PageHeader_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader.Format
        If PageBreakByLetter Then
            ' Takes the initial of the grantee bound when the header is formatted, which is the
            ' first entry on the page.
            txtLetter.Text = Left(txtGrantee.Text, 1).ToUpper
        Else
            ' With letter breaks off, the initial is cleared, so no letter appears in the footer.
            txtLetter.Text = ""
        End If
    End Sub

    Private Sub GroupFooter1_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
    End Sub

    Public Sub InsertPagesBetweenGroups()
    End Sub

End Class
End Namespace
