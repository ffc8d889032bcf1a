Namespace BrateNo
''' <summary>
''' Customer statement for one customer and date range. LoadData must run before the report is
''' generated, because it binds both subreports and fills the balance boxes.
''' </summary>
Public Class rptCustomerStatement
    Inherits GrapeCity.ActiveReports.SectionReport

    ' members

    Private mRow As Integer = 0

    ''' <summary>
    ''' When True, LoadData runs the query that joins the '[desc]' fee input, fills the Value and
    ''' RecInput columns, and binds the description layout of the receipts subreport. It must be set
    ''' before LoadData runs.
    ''' </summary>
    Public ShowDescription As Boolean
    ''' <summary>
    ''' LoadData sets this from the '[desc]' fee input.
    ''' </summary>
    Public sDesc As String
    Public ShowDetail As Boolean = False
    Public dTotalReceipted As Decimal
    Public dTotalApplied As Decimal
    Public dTotalUnposted As Decimal
    Public dTotalOutstanding As Decimal
    Public dTotalDebited As Decimal
    Public dTotalCharged As Decimal
    ''' <summary>
    ''' Unlike the other designer controls this one is Friend, so other code in the same assembly
    ''' can reach it. LoadData fills it from the cust_statement_memo option.
    ''' </summary>
    Friend WithEvents txtStatementMemo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Public ShowMemo As Boolean
    ''' <summary>
    ''' Raw SQL text placed after the GROUP BY list of the item query. Leaving it unset adds
    ''' nothing, because Nothing concatenates as an empty string.
    ''' </summary>
    Public sDocSort As String
    ''' <summary>
    ''' LoadData rebuilds this from iCashDrawer on every call.
    ''' </summary>
    Public sFilter As String
    ''' <summary>
    ''' Only the item query in LoadData uses the filter built from this value. The receipt list, the
    ''' per-receipt payments and the POA section ignore the drawer.
    ''' </summary>
    Public iCashDrawer As Integer
    ''' <summary>
    ''' Restricts only the item query to items that still owe money. Receipts, their payments and
    ''' the payments-on-account section are not narrowed by it.
    ''' </summary>
    Public bOutstanding As Boolean
    Public bShowParties As Boolean
    ''' <summary>
    ''' Defaults to empty, so the criteria label shows only the date range unless a caller adds
    ''' text.
    ''' </summary>
    Public sCriteriaString As String = ""

    ' methods

    Public Sub New()

        ' Builds the designer layout. Both subreports start with no report and stay blank until
        ' LoadData assigns one.
        MyBase.New()
        InitializeComponent()

    End Sub

#Region "ActiveReport Designer generated code"
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader = Nothing
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail = Nothing
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter = Nothing
    Private Shape1 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private Shape2 As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCounty As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private lblCustomer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Child report for the receipted items. LoadData picks its layout from ShowDescription and
    ''' binds it to the Receipted table.
    ''' </summary>
    Private subReceipts As GrapeCity.ActiveReports.SectionReportModel.SubReport
    ''' <summary>
    ''' Child report for payments on account. LoadData hides it when the date range holds no POA
    ''' receipts.
    ''' </summary>
    Private subPayments As GrapeCity.ActiveReports.SectionReportModel.SubReport
    ''' <summary>
    ''' Rounded box that frames the four balance rows on the right of the detail section.
    ''' </summary>
    Private Shape As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private TextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Value box for the "Previous Balance:" caption. It holds the flipped result of
    ''' GetCustomerBalance at StartDate.
    ''' </summary>
    Private txtPreviousBalance As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Despite its name, this box sits beside the "Net Posted to Account:" caption and shows posted
    ''' minus refunded POA amounts, negated.
    ''' </summary>
    Private txtReceiptBalance As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Despite its name, this box sits beside the "Charged / Debited Items:" caption and shows the
    ''' summed Debited and Charged amounts of the listed items.
    ''' </summary>
    Private txtTotalUnposted As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Value box for "Ending Balance:". It is the only balance in 11pt, and the rule drawn by Line1
    ''' sits just above it.
    ''' </summary>
    Private txtCurrentBalance As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' Hidden running PageCount summary. Its text gives the current page number that
    ''' PageFooter_BeforePrint copies into txtPageOf.
    ''' </summary>
    Private txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Hidden PageCount summary with no running mode, so it holds the total page count.
    ''' </summary>
    Private txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
#End Region

#Region "ActiveReport Designer generated code"

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptCustomerStatement))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.subReceipts = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.subPayments = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.Shape = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.TextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPreviousBalance = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtReceiptBalance = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalUnposted = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtCurrentBalance = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtStatementMemo = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Shape2 = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCounty = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.lblCustomer = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPreviousBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReceiptBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalUnposted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCurrentBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtStatementMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.subReceipts, Me.subPayments, Me.Shape, Me.TextBox, Me.TextBox1, Me.TextBox3, Me.TextBox4, Me.txtPreviousBalance, Me.txtReceiptBalance, Me.txtTotalUnposted, Me.txtCurrentBalance, Me.Line1, Me.txtStatementMemo})
        Me.Detail.Height = 1.625!
        Me.Detail.Name = "Detail"
        '
        'subReceipts
        '
        Me.subReceipts.CloseBorder = False
        Me.subReceipts.Height = 0.125!
        Me.subReceipts.Left = 0.0625!
        Me.subReceipts.Name = "subReceipts"
        Me.subReceipts.Report = Nothing
        Me.subReceipts.Top = 0.1875!
        Me.subReceipts.Width = 7.375!
        '
        'subPayments
        '
        Me.subPayments.CloseBorder = False
        Me.subPayments.Height = 0.125!
        Me.subPayments.Left = 0.0625!
        Me.subPayments.Name = "subPayments"
        Me.subPayments.Report = Nothing
        Me.subPayments.Top = 1.5!
        Me.subPayments.Width = 7.375!
        '
        'Shape
        '
        Me.Shape.Height = 0.9375!
        Me.Shape.Left = 4.3125!
        Me.Shape.Name = "Shape"
        Me.Shape.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(CType(9.999999!, Single))
        Me.Shape.Top = 0.375!
        Me.Shape.Width = 3.125!
        '
        'TextBox
        '
        Me.TextBox.Height = 0.1875!
        Me.TextBox.Left = 4.375!
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold"
        Me.TextBox.Text = "Previous Balance:"
        Me.TextBox.Top = 0.4375!
        Me.TextBox.Width = 1.6875!
        '
        'TextBox1
        '
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 4.375!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold"
        Me.TextBox1.Text = "Net Posted to Account:"
        Me.TextBox1.Top = 0.625!
        Me.TextBox1.Width = 1.6875!
        '
        'TextBox3
        '
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 4.375!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold"
        Me.TextBox3.Text = "Charged / Debited Items:"
        Me.TextBox3.Top = 0.8125!
        Me.TextBox3.Width = 1.6875!
        '
        'TextBox4
        '
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 4.375!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold"
        Me.TextBox4.Text = "Ending Balance:"
        Me.TextBox4.Top = 1.0625!
        Me.TextBox4.Width = 1.6875!
        '
        'txtPreviousBalance
        '
        Me.txtPreviousBalance.Height = 0.1875!
        Me.txtPreviousBalance.Left = 6.125!
        Me.txtPreviousBalance.Name = "txtPreviousBalance"
        Me.txtPreviousBalance.OutputFormat = resources.GetString("txtPreviousBalance.OutputFormat")
        Me.txtPreviousBalance.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold; text-align: right"
        Me.txtPreviousBalance.Text = Nothing
        Me.txtPreviousBalance.Top = 0.4375!
        Me.txtPreviousBalance.Width = 1.25!
        '
        'txtReceiptBalance
        '
        Me.txtReceiptBalance.Height = 0.1875!
        Me.txtReceiptBalance.Left = 6.125!
        Me.txtReceiptBalance.Name = "txtReceiptBalance"
        Me.txtReceiptBalance.OutputFormat = resources.GetString("txtReceiptBalance.OutputFormat")
        Me.txtReceiptBalance.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold; text-align: right"
        Me.txtReceiptBalance.Text = Nothing
        Me.txtReceiptBalance.Top = 0.625!
        Me.txtReceiptBalance.Width = 1.25!
        '
        'txtTotalUnposted
        '
        Me.txtTotalUnposted.Height = 0.1875!
        Me.txtTotalUnposted.Left = 6.125!
        Me.txtTotalUnposted.Name = "txtTotalUnposted"
        Me.txtTotalUnposted.OutputFormat = resources.GetString("txtTotalUnposted.OutputFormat")
        Me.txtTotalUnposted.Style = "font-family: Tahoma; font-size: 9pt; font-weight: bold; text-align: right"
        Me.txtTotalUnposted.Text = Nothing
        Me.txtTotalUnposted.Top = 0.8125!
        Me.txtTotalUnposted.Width = 1.25!
        '
        'txtCurrentBalance
        '
        Me.txtCurrentBalance.Height = 0.1875!
        Me.txtCurrentBalance.Left = 6.125!
        Me.txtCurrentBalance.Name = "txtCurrentBalance"
        Me.txtCurrentBalance.OutputFormat = resources.GetString("txtCurrentBalance.OutputFormat")
        Me.txtCurrentBalance.Style = "font-family: Tahoma; font-size: 11pt; font-weight: bold; text-align: right"
        Me.txtCurrentBalance.Text = Nothing
        Me.txtCurrentBalance.Top = 1.0625!
        Me.txtCurrentBalance.Width = 1.25!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 6.063001!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 1.02!
        Me.Line1.Width = 1.312499!
        Me.Line1.X1 = 6.063001!
        Me.Line1.X2 = 7.3755!
        Me.Line1.Y1 = 1.02!
        Me.Line1.Y2 = 1.02!
        '
        'txtStatementMemo
        '
        Me.txtStatementMemo.CanShrink = True
        Me.txtStatementMemo.Height = 0.0625!
        Me.txtStatementMemo.Left = 0.0625!
        Me.txtStatementMemo.Name = "txtStatementMemo"
        Me.txtStatementMemo.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtStatementMemo.Text = Nothing
        Me.txtStatementMemo.Top = 1.375!
        Me.txtStatementMemo.Width = 7.375!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Shape1, Me.Shape2, Me.Label2, Me.lblCounty, Me.lblDate, Me.Line, Me.lblCustomer, Me.lblCriteria, Me.Label, Me.Label1})
        Me.PageHeader.Height = 2.9585!
        Me.PageHeader.Name = "PageHeader"
        '
        'Shape1
        '
        Me.Shape1.Height = 0.8125!
        Me.Shape1.Left = 0.5!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(CType(9.999999!, Single))
        Me.Shape1.Top = 2.001!
        Me.Shape1.Width = 3.6875!
        '
        'Shape2
        '
        Me.Shape2.Height = 0.8125!
        Me.Shape2.Left = 0.5!
        Me.Shape2.Name = "Shape2"
        Me.Shape2.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(CType(9.999999!, Single))
        Me.Shape2.Top = 0.748!
        Me.Shape2.Width = 3.6875!
        '
        'Label2
        '
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Customer Statement"
        Me.Label2.Top = 0.0625!
        Me.Label2.Width = 2.75!
        '
        'lblCounty
        '
        Me.lblCounty.Height = 0.6875!
        Me.lblCounty.HyperLink = Nothing
        Me.lblCounty.Left = 0.563!
        Me.lblCounty.Name = "lblCounty"
        Me.lblCounty.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCounty.Text = "County Name"
        Me.lblCounty.Top = 0.811!
        Me.lblCounty.Width = 3.5!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.875!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.0625!
        Me.lblDate.Width = 2.5625!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.062!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 2.75!
        Me.Line.Visible = False
        Me.Line.Width = 7.375!
        Me.Line.X1 = 0.062!
        Me.Line.X2 = 7.437!
        Me.Line.Y1 = 2.75!
        Me.Line.Y2 = 2.75!
        '
        'lblCustomer
        '
        Me.lblCustomer.Height = 0.6875!
        Me.lblCustomer.HyperLink = Nothing
        Me.lblCustomer.Left = 0.563!
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Style = "font-family: Tahoma; font-size: 9.75pt; white-space: nowrap; ddo-char-set: 0"
        Me.lblCustomer.Text = "Customer Name"
        Me.lblCustomer.Top = 2.063!
        Me.lblCustomer.Width = 3.5625!
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.25!
        Me.lblCriteria.Width = 3.6875!
        '
        'Label
        '
        Me.Label.Height = 0.1875!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.5!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Customer:"
        Me.Label.Top = 1.813!
        Me.Label.Width = 1.75!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.5!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "County:"
        Me.Label1.Top = 0.561!
        Me.Label1.Width = 1.4375!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter.Height = 0.4270833!
        Me.PageFooter.Name = "PageFooter"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Stretch
        Me.Picture.Top = 0.0!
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
        'rptCustomerStatement
        '
        Me.MasterReport = False
        Me.DataMember = ""
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-si" &
            "ze: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPreviousBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReceiptBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalUnposted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCurrentBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtStatementMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region

    ''' <summary>
    ''' Handler for the start of report generation. It does nothing, so every value the report shows
    ''' must already have been set by LoadData.
    ''' </summary>
    Private Sub rptCustomerStatement_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

    End Sub

    ''' <summary>
    ''' This reads the options ShowDescription, bOutstanding, iCashDrawer and sDocSort, so they must
    ''' be set before the call. It opens and closes its own connection.
    ''' </summary>
    Public Sub LoadData(ByVal CustomerID As Integer, ByVal StartDate As Date, ByVal EndDate As Date)

        ' Both commands share this one connection. Its string comes from DBConStr once the tables
        ' are set up.
        Dim dConn As OleDb.OleDbConnection = New OleDb.OleDbConnection()
        Dim dCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        Dim dCmd1 As OleDb.OleDbCommand = New OleDb.OleDbCommand()
        ' One adapter serves every Fill. Its SelectCommand is pointed at dCmd or dCmd1 just before
        ' each call.
        Dim dAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter()
        Dim dReader As OleDb.OleDbDataReader
        Dim sSQL, sDocNumber As String
        Dim dPosted, dApplied, dCharged, dDebited, dRefunded, dUnposted As Decimal
        Dim dStartTotal, dUnpostedTotal As Decimal
        Dim dTotalReceipted, dTotalApplied, dTotalRefunded, dTotalDebited, dTotalCharged As Decimal
        ' dsReceipts holds Receipts, Receipted and Payments for the receipts subreport. dsPOAs
        ' holds POAs and their Payments for the POA subreport.
        Dim dsReceipts, dsPOAs As DataSet
        Dim tblReceipts As DataTable = New DataTable()
        Dim tblReceipted As DataTable = New DataTable()
        Dim tblPayments As DataTable = New DataTable()
        Dim tblPOAs As DataTable = New DataTable()
        Dim tblPOAPayments As DataTable = New DataTable()
        Dim drow As DataRow
        Dim ddate As String
        Dim sDate As Date
        Dim cust As EnumsAndStructs.CustomerInfo = Nothing
        Dim drBase As DataRow
        ' Starts empty, so if the department lookup finds nothing the office name is the county
        ' name followed by a space.
        Dim sLoc As String = ""
        Dim sOutstanding As String

        ' code

        ' setup receipts data table

        tblReceipts.Columns.Add("ReceiptID")
        ' Receipts is the parent table. The adapter fills it, and its ReceiptID values key the
        ' Receipted and Payments children.
        tblReceipts.Columns.Add("ReceiptNumber")
        tblReceipts.Columns.Add("ReceiptDateTime")

        ' setup receipted data table

        tblReceipted.Columns.Add("ReceiptID")
        tblReceipted.Columns.Add("ReceiptItemID")
        tblReceipted.Columns.Add("ReceiptNumber")
        ' Both date columns get short date strings with no time, or empty text when the source
        ' value is not a date.
        tblReceipted.Columns.Add("ReceiptDate")
        tblReceipted.Columns.Add("DocNumber")
        tblReceipted.Columns.Add("RecordDate")
        tblReceipted.Columns.Add("Instrument")
        tblReceipted.Columns.Add("Grantor")
        tblReceipted.Columns.Add("Grantee")
        ' Columns added without a type hold strings, so the money values are read back with CDec
        ' when the totals are derived.
        tblReceipted.Columns.Add("Total")
        ' The money columns are written as text. Paid, Debited and Applied come from Val, so a
        ' NULL sum becomes 0.
        tblReceipted.Columns.Add("Paid")
        tblReceipted.Columns.Add("Debited")
        tblReceipted.Columns.Add("Charged")
        tblReceipted.Columns.Add("Applied")
        tblReceipted.Columns.Add("Outstanding")
        ' Value and RecInput are filled only when ShowDescription is True. Otherwise they stay
        ' empty in every row.
        tblReceipted.Columns.Add("Value")
        tblReceipted.Columns.Add("RecInput")
        ' The receipt's memo is copied onto each of its item rows.
        tblReceipted.Columns.Add("Memo")

        ' setup payments data table

        tblPayments.Columns.Add("ReceiptID")
        ' Gets two kinds of row: per-receipt sums for each non-charge, non-on-account payment
        ' type, and per-item POA rows added in the item loop. Both kinds leave ReceiptItemID
        ' empty.
        tblPayments.Columns.Add("ReceiptItemID")
        tblPayments.Columns.Add("PaymentType")
        tblPayments.Columns.Add("Amount")

        ' setup POAs data table

        tblPOAs.Columns.Add("ReceiptID")
        ' One row per POA receipt in range, with its posted, applied, refunded and unposted
        ' amounts worked out in the POA loop.
        tblPOAs.Columns.Add("ReceiptNumber")
        tblPOAs.Columns.Add("Memo")
        tblPOAs.Columns.Add("Date")
        tblPOAs.Columns.Add("PaymentType")
        tblPOAs.Columns.Add("Posted")
        tblPOAs.Columns.Add("Applied")
        tblPOAs.Columns.Add("Refunded")
        tblPOAs.Columns.Add("Unposted")

        ' setup POA payments data table

        tblPOAPayments.Columns.Add("ReceiptID")
        ' Child rows of POAs. Each POA receipt gets one row for each grouped PaymentType and
        ' PaymentReference of its own 'POA' transactions.
        tblPOAPayments.Columns.Add("PaymentType")
        tblPOAPayments.Columns.Add("PaymentReference")
        tblPOAPayments.Columns.Add("Amount")

        ' setup connection

        dConn.ConnectionString = DBConStr
        ' There is no Catch, so any failed query or conversion goes to the caller. The Finally
        ' block still disposes the adapter and commands and closes the connection.
        Try
        dConn.Open()
        dCmd.Connection = dConn
        dCmd1.Connection = dConn

        ' setup customer info and current office info

        sSQL = "SELECT * FROM Customers WHERE CustomerID = " & CustomerID
        ' CustomerID is an Integer, so only digits are joined into the text. This query has no
        ' tokens and goes to the command without SQLCompat.
        dCmd.CommandText = sSQL

        dReader = dCmd.ExecuteReader()
        ' If no customer row matches, lblCustomer keeps its designer text "Customer Name".
        If dReader.Read Then
            ' & "" turns DBNull fields into empty strings.
            cust.Name = dReader("Name") & ""
            cust.Address1 = dReader("Address1") & ""
            cust.Address2 = dReader("Address2") & ""
            cust.City = dReader("City") & ""
            cust.State = dReader("State") & ""
            cust.Zip = dReader("Zip") & ""
            lblCustomer.Text = FormatAddress(cust)
        End If
        ' dCmd gets a new query next, so its reader is closed first.
        dReader.Close()

        sSQL = "SELECT Departments.OfficeName FROM Departments Where DeptID = " & CurrentUser.CurrentDeptID
        dCmd.CommandText = sSQL

        dReader = dCmd.ExecuteReader()
        ' Only the first row is read. When the department is not found, sLoc stays empty.
        If dReader.Read Then
            sLoc = dReader("OfficeName") & ""
        End If
        dReader.Close()

        ' get the input desc name

        sSQL = "SELECT [Name] AS InputDesc FROM FeeInputs WHERE Code = '[desc]'"
        dCmd.CommandText = sSQL

        dReader = dCmd.ExecuteReader()
        ' If several fee inputs have the '[desc]' code, the first returned row sets the label.
        If dReader.Read Then
            ' sDesc becomes "/ Name:" when a '[desc]' input exists and is empty otherwise. The
            ' description layout shows it as RecInput.
            sDesc = "/ " & dReader("InputDesc") & ":"
        Else
            sDesc = ""
        End If
        dReader.Close()

        ' set the report office address from AppOptions

        cust = Nothing
        ' cust was cleared just above, so no customer field can carry into the office address.
        cust.Name = AppOptions.GetOption("county_name") & " " & sLoc
        cust.Address1 = AppOptions.GetOption("office_add1")
        cust.Address2 = AppOptions.GetOption("office_add2")
        cust.City = AppOptions.GetOption("office_city")
        cust.State = AppOptions.GetOption("office_state")
        cust.Zip = AppOptions.GetOption("office_zip")
        ' The office block is built from AppOptions values and the looked-up office name, not from
        ' any table row.
        lblCounty.Text = FormatAddress(cust)

        ' get all receipts for this customer

        sSQL = "SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime " & _
               "FROM Receipts " & _
               "WHERE Receipts.CustomerID = " & CustomerID & " AND " & _
               "Receipts.ReceiptDateTime >= " & "<DT>" & StartDate.ToShortDateString() & " 12:00:00 AM</DT>" & _
               " AND Receipts.ReceiptDateTime <= " & "<DT>" & EndDate.ToShortDateString() & " 11:59:59 PM</DT> AND Receipts.Void = 0 " & _
               "AND Receipts.Type = 'Receipt' ORDER BY Receipts.ReceiptNumber"

        ' The <DT> tokens in this text are handled by SQLCompat. The range runs from midnight on
        ' StartDate to 11:59:59 PM on EndDate; for 3/1 to 3/31 that covers every receipt on those
        ' 31 days.
        dCmd.CommandText = SQLCompat(sSQL)

        dAdapter.SelectCommand = dCmd
        ' The ORDER BY on ReceiptNumber sets the order of the parent rows, which is the order the
        ' subreport shows the receipts.
        dAdapter.Fill(tblReceipts)

        ' get all payments for these receipts

        For Each drow In tblReceipts.Rows

            ' Charge and On Account amounts are left out here. On-account amounts are added per
            ' item as POA rows in the item loop, and charges appear in the Charged column.
            sSQL = "SELECT ReceiptID, PaymentType, SUM(Amount) AS Amount " & _
                "FROM Transactions " & _
                "WHERE ReceiptID = " & drow("ReceiptID") & " " & _
                "AND PaymentType <> 'Charge' " & _
                "AND PaymentType <> 'On Account' " & _
                "AND Void = 0 " & _
                "GROUP BY ReceiptID, PaymentType"

            ' One grouped query runs per receipt. A receipt with only Charge or On Account
            ' transactions adds no payment rows.
            dCmd1.CommandText = sSQL

            dAdapter.SelectCommand = dCmd1
            ' Fill appends, so tblPayments collects the rows of every receipt in the loop.
            dAdapter.Fill(tblPayments)

        Next

        ' get all receipted and charged items and any related payments

        If bOutstanding Then
            ' This keeps only items whose non-void, non-refund transactions sum below zero. The
            ' fragment uses the <FALSE /> token, so it must only be joined into SQL that goes
            ' through SQLCompat.
            sOutstanding = " AND ReceiptItems.ReceiptItemID IN " & _
                "(SELECT ReceiptItemID FROM Transactions " & _
                "WHERE TransactionType <> 'Refund' " & _
                "AND Void = <FALSE /> GROUP BY ReceiptItemID " & _
                "HAVING SUM(Amount) < 0) "
        Else
            sOutstanding = ""
        End If

        ' Any value a caller put in sFilter is replaced here. A drawer ID of zero or less means no
        ' drawer filter.
        If iCashDrawer > 0 Then
            ' iCashDrawer is an Integer, so only its digits go into the clause. For example,
            ' drawer 3 adds " AND Receipts.CashDrawerID = 3 ".
            sFilter = " AND Receipts.CashDrawerID = " & iCashDrawer & " "
        Else
            sFilter = ""
        End If

        ' sDocSort is appended straight after the GROUP BY list. It must be empty or a complete
        ' ORDER BY clause.
        If ShowDescription Then

            ' optimized for legal descriptions

            sSQL = "SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Memo, Documents.DocNumber, " & _
                   "Documents.RecordDateTime, Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee, Instruments.Name AS Instrument, " & _
                   "ReceiptItems.ChargeTotal AS Total, ReceiptItems.ReceiptItemID, SUM(Payments.PaidAmt) AS PaidAmt, SUM(Debits.DebitAmt) AS DebitAmt, " & _
                   "SUM(Applied.AppliedAmt) AS AppliedAmt, Inputs.Value, Inputs.RecInput " & _
                   "FROM Receipts INNER JOIN ReceiptItems ON Receipts.ReceiptID = ReceiptItems.ReceiptID LEFT OUTER JOIN " & _
                   "(SELECT ReceiptInputs.ReceiptItemID, ReceiptInputs.Value, FeeInputs.Name AS RecInput FROM " & _
                   "ReceiptInputs INNER JOIN FeeInputs ON ReceiptInputs.FeeInputID = FeeInputs.FeeInputID " & _
                   "WHERE FeeInputs.Code = '[desc]') AS Inputs ON ReceiptItems.ReceiptItemID = Inputs.ReceiptItemID LEFT OUTER JOIN " & _
                   "(SELECT SUM(Amount) AS AppliedAmt, ReceiptID, ReceiptItemID FROM Transactions " & _
                   "WHERE (PaymentType = 'On Account') AND (Void = <FALSE />) AND (TransactionType <> 'Change') AND (TransactionType <> 'Refund') GROUP BY ReceiptItemID, ReceiptID) AS Applied " & _
                   "ON ReceiptItems.ReceiptItemID = Applied.ReceiptItemID AND ReceiptItems.ReceiptID = Applied.ReceiptID LEFT OUTER JOIN " & _
                   "(SELECT SUM(Amount) AS PaidAmt, ReceiptID, ReceiptItemID FROM Transactions " & _
                   "WHERE (PaymentType <> 'Charge') AND (PaymentType <> 'On Account') AND (TransactionType <> 'Change') AND " & _
                   "(TransactionType <> 'Refund') AND (Void = <FALSE />) GROUP BY ReceiptID, ReceiptItemID) AS Payments " & _
                   "ON ReceiptItems.ReceiptItemID = Payments.ReceiptItemID AND ReceiptItems.ReceiptID = Payments.ReceiptID LEFT OUTER JOIN " & _
                   "(SELECT SUM(Amount) AS DebitAmt, ReceiptID, ReceiptItemID FROM Transactions " & _
                   "WHERE (PaymentType = 'On Account') AND (TransactionType <> 'Change') AND (TransactionType <> 'Refund') AND (Void = <FALSE />) GROUP BY ReceiptID, ReceiptItemID) AS Debits " & _
                   "ON ReceiptItems.ReceiptItemID = Debits.ReceiptItemID AND ReceiptItems.ReceiptID = Debits.ReceiptID LEFT OUTER JOIN " & _
                   "Documents ON ReceiptItems.DocID = Documents.DocID LEFT OUTER JOIN " & _
                   "Parties AS Grantors ON Documents.DocID = Grantors.DocID AND Grantors.PartyType = 1 AND Grantors.SortOrder = 1 LEFT OUTER JOIN " & _
                   "Parties AS Grantees ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 AND Grantees.SortOrder = 1 LEFT OUTER JOIN " & _
                   "DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> LEFT OUTER JOIN " & _
                   "Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID " & _
                   "WHERE (Receipts.Void = <FALSE />) AND (Receipts.Type = 'Receipt') " & _
                   "AND Receipts.ReceiptDateTime >= " & "<DT>" & StartDate.ToShortDateString() & " 12:00:00 AM</DT>" & _
                   " AND Receipts.ReceiptDateTime <= " & "<DT>" & EndDate.ToShortDateString() & " 11:59:59 PM</DT> AND Receipts.CustomerID = " & CustomerID & " " & _
                   sFilter & " " & sOutstanding & _
                   "GROUP BY Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Memo, Documents.DocNumber, " & _
                   "Documents.RecordDateTime, Grantors.PartyName, Grantees.PartyName, Instruments.Name, " & _
                   "ReceiptItems.ChargeTotal, ReceiptItems.ReceiptItemID, Inputs.Value, Inputs.RecInput " & _
                   sDocSort

        Else

            ' standard non-descriptions

            sSQL = "SELECT Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Memo, Documents.DocNumber, " & _
                   "Documents.RecordDateTime, Grantors.PartyName AS Grantor, Grantees.PartyName AS Grantee, Instruments.Name AS Instrument, " & _
                   "ReceiptItems.ChargeTotal AS Total, ReceiptItems.ReceiptItemID, SUM(Payments.PaidAmt) AS PaidAmt, SUM(Debits.DebitAmt) AS DebitAmt, " & _
                   "SUM(Applied.AppliedAmt) AS AppliedAmt FROM Receipts INNER JOIN ReceiptItems ON Receipts.ReceiptID = ReceiptItems.ReceiptID " & _
                   "LEFT OUTER JOIN (SELECT SUM(Amount) AS AppliedAmt, Transactions.ReceiptID, ReceiptItemID " & _
                   "FROM Transactions  WHERE (PaymentType = 'On Account') AND (Void = <FALSE />) AND (TransactionType <> 'Change') AND (TransactionType <> 'Refund') " & _
                   "GROUP BY ReceiptItemID, ReceiptID) AS Applied ON ReceiptItems.ReceiptItemID = Applied.ReceiptItemID AND ReceiptItems.ReceiptID = Applied.ReceiptID " & _
                   "LEFT OUTER JOIN (SELECT Sum(Amount) AS PaidAmt, Transactions.ReceiptID, ReceiptItemID FROM Transactions " & _
                   "WHERE (PaymentType <> 'Charge') AND (PaymentType <> 'On Account') AND (TransactionType <> 'Change') AND (TransactionType <> 'Refund') " & _
                   "AND (Void = <FALSE />) GROUP BY ReceiptID, ReceiptItemID) AS Payments ON ReceiptItems.ReceiptItemID = Payments.ReceiptItemID AND " & _
                   "ReceiptItems.ReceiptID = Payments.ReceiptID LEFT OUTER JOIN " & _
                   "(SELECT Sum(Amount) AS DebitAmt, ReceiptID, ReceiptItemID FROM Transactions WHERE (PaymentType = 'On Account') " & _
                   "AND (TransactionType <> 'Change') AND (TransactionType <> 'Refund') AND (Void = <FALSE />) " & _
                   "GROUP BY ReceiptID, ReceiptItemID) AS Debits ON ReceiptItems.ReceiptItemID = Debits.ReceiptItemID AND ReceiptItems.ReceiptID = Debits.ReceiptID " & _
                   "LEFT OUTER JOIN Documents ON ReceiptItems.DocID = Documents.DocID LEFT OUTER JOIN Parties AS Grantors ON Documents.DocID = Grantors.DocID AND " & _
                   "Grantors.PartyType = 1 AND Grantors.SortOrder = 1 LEFT OUTER JOIN Parties AS Grantees ON Documents.DocID = Grantees.DocID AND Grantees.PartyType = 2 " & _
                   "AND Grantees.SortOrder = 1 LEFT OUTER JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID AND DocInstruments.IsPrimary = <TRUE /> " & _
                   "LEFT OUTER JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID WHERE (Receipts.Void = <FALSE />) AND (Receipts.Type = 'Receipt') " & _
                   "AND Receipts.ReceiptDateTime >= " & "<DT>" & StartDate.ToShortDateString() & " 12:00:00 AM</DT> AND Receipts.ReceiptDateTime <= " & _
                   "<DT>" & EndDate.ToShortDateString() & " 11:59:59 PM</DT> AND Receipts.CustomerID = " & CustomerID & " " & sFilter & " " & sOutstanding & _
                   "GROUP BY Receipts.ReceiptID, Receipts.ReceiptNumber, Receipts.ReceiptDateTime, Receipts.Memo, Documents.DocNumber, " & _
                   "Documents.RecordDateTime, Grantors.PartyName, Grantees.PartyName, Instruments.Name, ReceiptItems.ChargeTotal, " & _
                   "ReceiptItems.ReceiptItemID " & sDocSort

        End If

        ' The item query holds <DT>, <TRUE /> and <FALSE /> tokens, so it is run only after
        ' passing through SQLCompat.
        dCmd.CommandText = SQLCompat(sSQL)
        ' Debug.WriteLine is compiled only into builds with DEBUG defined, so release builds skip
        ' this second SQLCompat call.
        Debug.WriteLine(SQLCompat(sSQL))

        ' This reader on dCmd stays open until the loop ends. The lookups inside the loop
        ' therefore run on dCmd1.
        dReader = dCmd.ExecuteReader()

        ' The query groups by ReceiptItemID among other columns. Each row read here becomes one
        ' Receipted row, and its running totals feed the charged and debited box.
        Do While dReader.Read

            ' One extra lookup runs per item. ReceiptItemID comes from the open reader, and the
            ' query is sent without SQLCompat.
            sSQL = "SELECT Description FROM ReceiptItems WHERE ReceiptItemID = " & dReader("ReceiptItemID")

            dCmd1.CommandText = sSQL

            ' This holds the item's Description and is used only when the row has no DocNumber.
            sDocNumber = dCmd1.ExecuteScalar() & ""

            ' The row takes its ReceiptID from this item's receipt. The ReceiptItems relation
            ' later needs that value to be among the Receipts rows.
            drow = tblReceipted.NewRow
            drow("ReceiptID") = dReader("ReceiptID") & ""
            drow("ReceiptItemID") = dReader("ReceiptItemID") & ""
            drow("ReceiptNumber") = dReader("ReceiptNumber") & ""
            drow("DocNumber") = dReader("DocNumber") & ""
            drow("Memo") = dReader("Memo") & ""
            ' Rows whose date does not parse get a blank date, not an error.
            If IsDate(dReader("RecordDateTime") & "") Then
                ' DateValue drops the time part, so a record stamp such as 3/5 2:15 PM is shown as
                ' the short date alone.
                drow("RecordDate") = DateValue(dReader("RecordDateTime")).ToShortDateString
            Else
                drow("RecordDate") = ""
            End If

            If IsDate(dReader("ReceiptDateTime") & "") Then
                drow("ReceiptDate") = DateValue(dReader("ReceiptDateTime")).ToShortDateString
            Else
                drow("ReceiptDate") = ""
            End If

            ' Items without a document show their ReceiptItems Description in the Instrument
            ' column instead.
            If dReader("DocNumber") & "" <> "" Then
                drow("Instrument") = dReader("Instrument") & ""
            Else
                drow("Instrument") = sDocNumber
            End If

            ' The Value column exists only in the description query. Reading it while
            ' ShowDescription is False would throw, so the guard must match the query branch
            ' chosen earlier.
            If ShowDescription Then
                drow("Value") = dReader("Value") & ""
                ' Every row gets the same label, taken from the FeeInputs lookup in sDesc, not
                ' from the RecInput column the query returns.
                drow("RecInput") = sDesc
            End If

            ' Grantor and Grantee come from the Parties rows with SortOrder 1 for types 1 and 2.
            ' They are empty when the item has no document.
            drow("Grantor") = dReader("Grantor") & ""
            drow("Grantee") = dReader("Grantee") & ""
            ' The leading "-" stores Total as a negative string, and the charge and outstanding
            ' amounts depend on it.
            drow("Total") = "-" & Val(dReader("Total") & "") & ""
            ' Val of an empty string is 0, so an item with no matching payment transactions
            ' records Paid as 0.
            drow("Paid") = Val(dReader("PaidAmt") & "") & ""
            dDebited = Val(dReader("DebitAmt") & "") & ""
            drow("Debited") = dDebited
            drow("Applied") = Val(dReader("AppliedAmt") & "") & ""
            ' Total was stored negated as text, so Abs restores the charge. For example, Total
            ' "-25", Paid 10 and Debited 5 give Charged 10. With Applied 8, Outstanding is 25 -
            ' (10 + 8) = 7.
            dCharged = Math.Abs(CDec(drow("Total"))) - (CDec(drow("Paid")) + CDec(drow("Debited"))) & ""
            drow("Charged") = dCharged
            drow("Outstanding") = Math.Abs(CDec(drow("Total"))) - (CDec(drow("Paid")) + CDec(drow("Applied"))) & ""
            ' These are locals, kept across all items. After the loop their sum goes into
            ' txtTotalUnposted.
            dTotalDebited = dTotalDebited + dDebited
            dTotalCharged = dTotalCharged + dCharged

            ' The row is added before the POA lookup below, which reuses the drow variable for
            ' payment rows.
            tblReceipted.Rows.Add(drow)

            ' get all POAs attached and add to tblPayments table for sub-report - 12/10/2013

            sSQL = "SELECT Transactions.ReceiptID, 'POA ' + Receipts.ReceiptNumber AS PaymentType, SUM(Transactions.Amount) AS Amount " & _
                   "FROM Transactions INNER JOIN Receipts ON Transactions.ReceiptID = Receipts.ReceiptID " & _
                   "WHERE Transactions.ReceiptItemID = " & dReader("ReceiptItemID") & " " & _
                   "AND Transactions.PaymentType = 'On Account' " & _
                   "AND Transactions.Void = 0 " & _
                   "GROUP BY Transactions.ReceiptID, PaymentType, Receipts.ReceiptNumber"

            ' dCmd1 is used because the item reader still holds dCmd open.
            dCmd1.CommandText = sSQL
            dAdapter.SelectCommand = dCmd1
            ' A new table for each item keeps one item's POA rows from being added again under the
            ' next item.
            Dim dtPOAs As New DataTable()
            dAdapter.Fill(dtPOAs)
            ' If the item has no On Account transactions, dtPOAs is empty and no payment row is
            ' added.
            For Each poa As DataRow In dtPOAs.Rows
                drow = tblPayments.NewRow
                ' The row is keyed by the item's own ReceiptID, not the POA receipt's. This nests
                ' it under that receipt through the ReceiptPayments relation, labelled "POA " plus
                ' the POA receipt number.
                drow.Item("ReceiptID") = dReader.Item("ReceiptID")
                ' PaymentType holds the text built by the query, "POA " followed by the receipt
                ' number, so the subreport lists it as a payment type.
                drow.Item("PaymentType") = poa.Item("PaymentType")
                drow.Item("Amount") = poa.Item("Amount")
                tblPayments.Rows.Add(drow)
            Next

        Loop
        dReader.Close()

        ' get open POA receipts for statement customers - 1/12/2007

        sSQL = "SELECT ReceiptID, ReceiptNumber, ReceiptDateTime, Receipts.Memo, Receipts.Type as PaymentType " & _
               "FROM Receipts WHERE Receipts.CustomerID = " & CustomerID & " AND Receipts.Type = 'POA ' AND Receipts.Void = <FALSE />" & _
               " AND Receipts.ReceiptDateTime >= " & "<DT>" & StartDate.ToShortDateString() & " 12:00:00 AM</DT>" & _
               " AND Receipts.ReceiptDateTime <= " & "<DT>" & EndDate.ToShortDateString() & " 11:59:59 PM</DT>"

        ' This query has <FALSE /> and <DT> tokens, so it goes through SQLCompat. dCmd1 is used
        ' while dCmd is free again.
        dCmd1.CommandText = SQLCompat(sSQL)
        dAdapter.SelectCommand = dCmd1
        Dim dt1 As New DataTable()
        ' dt1 is not one of the bound tables. It only drives the loop that builds tblPOAs and
        ' tblPOAPayments.
        dAdapter.Fill(dt1)
        ' and get additional data for each POA from the POA data table instead of using another sub-report

        For Each drBase In dt1.Rows

            ' These three sums split the transactions that point at this POA receipt by
            ' TransactionType. 'POA' counts as posted, 'ROA' as refunded, and any other type as
            ' applied. The date range is tested on each transaction's own receipt, not on the POA
            ' receipt.
            sSQL = "SELECT SUM(Transactions.Amount) AS Total " & _
                   "FROM Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID " & _
                   "WHERE Transactions.POAReceiptID = " & drBase("ReceiptID") & " " & _
                   "AND Transactions.TransactionType = 'POA' " & _
                   "AND Transactions.Void = <FALSE /> " & _
                   "AND Receipts.ReceiptDateTime >= " & "<DT>" & StartDate.ToShortDateString() & " 12:00:00 AM</DT> " & _
                   "AND Receipts.ReceiptDateTime <= " & "<DT>" & EndDate.ToShortDateString() & " 11:59:59 PM</DT>"

            ' dCmd is free to run scalar queries here because the item reader on it was closed
            ' after the item loop.
            dCmd.CommandText = SQLCompat(sSQL)
            ' SUM over no rows returns NULL, which & "" and Val turn into 0.
            dPosted = Val(dCmd.ExecuteScalar & "")

            ' Debug-only trace of each POA receipt and its posted sum. It does not affect the
            ' report.
            Debug.WriteLine("ID: " & drBase("ReceiptID"))

            Debug.WriteLine("Posted: " & dPosted)

            sSQL = "SELECT SUM(Transactions.Amount) AS Total " & _
                   "FROM Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID " & _
                   "WHERE Transactions.POAReceiptID = " & drBase("ReceiptID") & " " & _
                   "AND Transactions.TransactionType <> 'POA' " & _
                   "AND Transactions.TransactionType <> 'ROA' " & _
                   "AND Transactions.Void = <FALSE /> " & _
                   "AND Receipts.ReceiptDateTime >= " & "<DT>" & StartDate.ToShortDateString() & " 12:00:00 AM</DT> " & _
                   "AND Receipts.ReceiptDateTime <= " & "<DT>" & EndDate.ToShortDateString() & " 11:59:59 PM</DT>"

            dCmd.CommandText = SQLCompat(sSQL)
            ' Counts every transaction type other than 'POA' and 'ROA' that points at this POA
            ' receipt as applied.
            dApplied = Val(dCmd.ExecuteScalar & "")

            sSQL = "SELECT SUM(Transactions.Amount) AS Total " & _
                    "FROM Receipts INNER JOIN Transactions ON Receipts.ReceiptID = Transactions.ReceiptID " & _
                    "WHERE Transactions.POAReceiptID = " & drBase("ReceiptID") & " " & _
                    "AND Transactions.TransactionType = 'ROA' " & _
                    "AND Transactions.Void = <FALSE /> " & _
                    "AND Receipts.ReceiptDateTime >= " & "<DT>" & StartDate.ToShortDateString() & " 12:00:00 AM</DT> " & _
                    "AND Receipts.ReceiptDateTime <= " & "<DT>" & EndDate.ToShortDateString() & " 11:59:59 PM</DT>"

            dCmd.CommandText = SQLCompat(sSQL)
            ' A refund sum of NULL becomes 0 here, just like the posted and applied sums.
            dRefunded = Val(dCmd.ExecuteScalar & "")

            ' For example, Posted 100, Applied 60 and Refunded 15 leave 25 unposted.
            dUnposted = dPosted - (dApplied + dRefunded)

            ' ddate is a String, so the receipt's date-time is converted to text before IsDate
            ' tests it.
            ddate = drBase("ReceiptDateTime")

            If IsDate(ddate) Then
                ' The time part is dropped so the POA row shows only the short date.
                sDate = DateValue(ddate)
                ddate = sDate.ToShortDateString
            Else
                ddate = ""
            End If
            drow = tblPOAs.NewRow
            drow("ReceiptID") = drBase("ReceiptID") & ""
            drow("ReceiptNumber") = drBase("ReceiptNumber") & ""
            drow("Memo") = drBase("Memo") & ""
            drow("Date") = ddate
            drow("PaymentType") = drBase("PaymentType") & ""
            ' The Decimal amounts are stored as text in the untyped columns.
            drow("Posted") = dPosted
            drow("Applied") = dApplied
            drow("Refunded") = dRefunded
            drow("Unposted") = dUnposted
            ' Receipted and Refunded feed Net Posted to Account as -(Receipted - Refunded). For
            ' example, posted 100 and refunded 15 show -85.
            dTotalReceipted = dTotalReceipted + dPosted
            ' Applied and Unposted totals are built up but do not feed any of the four balance
            ' boxes.
            dTotalApplied = dTotalApplied + dApplied
            dTotalRefunded = dTotalRefunded + dRefunded
            dUnpostedTotal = dUnpostedTotal + dUnposted
            tblPOAs.Rows.Add(drow)

            ' No reader is left open when dReader is pointed at this receipt's payment query.
            dReader.Close()

            ' These are the transactions on the POA receipt itself, not those pointing at it. The
            ' query has no date filter, because the receipt's own date already fell in range.
            sSQL = "SELECT SUM(Amount) AS Total, PaymentType, PaymentReference " & _
                   "FROM Transactions WHERE ReceiptID = " & drBase("ReceiptID") & " " & _
                   "AND TransactionType = 'POA' " & _
                   "AND Void = 0 " & _
                   "GROUP BY PaymentType, PaymentReference"

            dCmd1.CommandText = sSQL

            ' dCmd1 runs this query, and dCmd keeps no open reader during it.
            dReader = dCmd1.ExecuteReader

            Do While dReader.Read
                ' Each grouped row becomes a child of the POA row just added, joined through the
                ' shared ReceiptID text.
                drow = tblPOAPayments.NewRow
                drow("ReceiptID") = drBase("ReceiptID") & ""
                drow("PaymentType") = dReader("PaymentType") & ""
                drow("PaymentReference") = dReader("PaymentReference") & ""
                drow("Amount") = dReader("Total") & ""
                tblPOAPayments.Rows.Add(drow)
            Loop
            ' The reader is closed each pass, so only one reader is open when the next POA's
            ' scalar queries run on dCmd.
            dReader.Close()

        Next

        ' setup dataset for receipts and payments

        tblReceipts.TableName = "Receipts"
        ' Every ReceiptID column was created without a type, so all are strings. The relations
        ' added below need parent and child columns of the same type.
        dsReceipts = New DataSet()
        dsReceipts.Tables.Add(tblReceipts)

        tblReceipted.TableName = "Receipted"
        dsReceipts.Tables.Add(tblReceipted)

        tblPayments.TableName = "Payments"
        dsReceipts.Tables.Add(tblPayments)

        ' These relations keep their default constraints. Adding one throws if Receipts holds a
        ' duplicate ReceiptID, or if a child row's ReceiptID has no match there. So Receipted and
        ' Payments rows must come only from receipts that pass the same customer, date, type and
        ' void filters as tblReceipts.
        dsReceipts.Relations.Add(New DataRelation("ReceiptItems", tblReceipts.Columns("ReceiptID"), tblReceipted.Columns("ReceiptID")))
        dsReceipts.Relations.Add(New DataRelation("ReceiptPayments", tblReceipts.Columns("ReceiptID"), tblPayments.Columns("ReceiptID")))

        ' load receipts and payments sub-report

        Dim payments As rptSubCustStmtPayments = New rptSubCustStmtPayments()
        ' Both layouts are created on every call, but only the one chosen by ShowDescription is
        ' attached.
        Dim descpayments As rptSubCustStmtPaymentsDesc = New rptSubCustStmtPaymentsDesc()

        ' Both layouts bind to the same dataset and the Receipted table. Only the column set
        ' differs.
        If ShowDescription Then
            subReceipts.Report = descpayments
        Else
            subReceipts.Report = payments
        End If

        ' DataSource and DataMember are set through subReceipts.Report, so they apply to whichever
        ' layout was just attached.
        subReceipts.Report.DataSource = dsReceipts
        subReceipts.Report.DataMember = "Receipted"

        ' setup dataset and load open POA subreport

        tblPOAs.TableName = "POAs"
        ' POAs is the parent table bound to the POA subreport. Each of its rows holds a ReceiptID
        ' that the POAPayments relation matches.
        dsPOAs = New DataSet()
        dsPOAs.Tables.Add(tblPOAs)

        tblPOAPayments.TableName = "Payments"
        dsPOAs.Tables.Add(tblPOAPayments)

        ' This dataset is separate from dsReceipts, so reusing the table name "Payments" does not
        ' clash. Every POA payment row carries the ReceiptID of a row already in tblPOAs.
        dsPOAs.Relations.Add(New DataRelation("POAPayments", tblPOAs.Columns("ReceiptID"), tblPOAPayments.Columns("ReceiptID")))

        ' The four settings below are made on the subreport before it is attached and bound.
        Dim openpoas As rptSubCustOpenPOAs = New rptSubCustOpenPOAs()

        openpoas.HeaderText = "Payments on Account"
        openpoas.ReturnTotals = True
        openpoas.ShowPayments = True
        openpoas.IsStatement = True

        subPayments.Report = openpoas
        subPayments.Report.DataSource = dsPOAs
        ' DataMember names the parent table. The child Payments rows are reached through the
        ' POAPayments relation.
        subPayments.Report.DataMember = "POAs"

        ' With no payments on account in range, the subreport is hidden instead of printing an
        ' empty section.
        If tblPOAs.Rows.Count = 0 Then
            ' The check uses the POA table, so the section stays visible whenever at least one POA
            ' receipt fell in range, even if its amounts are all zero.
            subPayments.Visible = False
        End If

        ' print beginning and ending balances
        txtPreviousBalance.Value = GetCustomerBalance(CustomerID, StartDate) * -1
        ' The sign of GetCustomerBalance is flipped for display. The ending balance is taken at
        ' the last second of EndDate, so an EndDate at midnight becomes 23:59:59 of that day and
        ' the whole day is included.
        txtCurrentBalance.Value = GetCustomerBalance(CustomerID, EndDate.AddDays(1).AddSeconds(-1)) * -1

        ' print posting splits for this period only

        txtReceiptBalance.Value = (dTotalReceipted - dTotalRefunded) * -1

        ' This is the sum of Debited and Charged over every receipted row. For example, debited 5
        ' and charged 10 show 15.
        txtTotalUnposted.Value = dTotalDebited + dTotalCharged

        ' sCriteriaString is appended as is, so callers supply their own leading separator.
        lblCriteria.Text = "For " & StartDate.ToShortDateString & " to " & EndDate.ToShortDateString & sCriteriaString

        dUnposted = dUnpostedTotal - dStartTotal
        ' The memo text is the same for every customer, since it comes from a single application
        ' option.
        txtStatementMemo.Text = AppOptions.GetOption("cust_statement_memo")
        ' Shows when LoadData ran, not when the pages are printed.
        lblDate.Text = Now.ToLongDateString & " " & Now.ToShortTimeString

        Finally
        'close readers and adapters
        If dReader IsNot Nothing Then dReader.Close()
        ' Runs on success and on failure. The adapter and both commands are disposed before the
        ' shared connection is closed.
        dAdapter.Dispose()
        dCmd.Dispose()
        dCmd1.Dispose()
        ' Close and then Dispose return the connection, so nothing stays open after LoadData
        ' returns or throws.
        dConn.Close()
        dConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs as each page footer prints. For example, on page 2 of 5 the visible box reads "Page 2
    ''' of 5".
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        ' Both fields are hidden PageCount summaries. The running one gives the current page and
        ' the other gives the total.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    ''' <summary>
    ''' Handler for each print of the detail section. It does nothing, so the section prints as
    ''' LoadData left it.
    ''' </summary>
    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint

    End Sub
End Class
End Namespace
