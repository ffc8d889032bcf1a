Namespace BrateNo.Reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SubreportAdjustments
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents TextBoxNegative As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBoxMemo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblMemo As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private TextBoxReceiptNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBoxPositive As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBoxTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBoxReceiptDateTime As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBoxAdjustmentType As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBoxUser As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBoxCashDrawer As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBoxPaymentType As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelVoid As GrapeCity.ActiveReports.SectionReportModel.Label

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SubreportAdjustments))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.TextBoxReceiptNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxPositive = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxReceiptDateTime = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxAdjustmentType = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxUser = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxCashDrawer = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TextBoxNegative = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxMemo = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblMemo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBoxPaymentType = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.LabelVoid = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.TextBoxReceiptNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxPositive, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxReceiptDateTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxAdjustmentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxCashDrawer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxNegative, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxPaymentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelVoid, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBoxReceiptNumber, Me.TextBoxPositive, Me.TextBoxTotal, Me.TextBoxReceiptDateTime, Me.TextBoxAdjustmentType, Me.TextBoxUser, Me.TextBoxCashDrawer, Me.Line1, Me.TextBoxNegative, Me.TextBoxMemo, Me.lblMemo, Me.TextBoxPaymentType, Me.LabelVoid})
        Me.Detail.Height = 0.521!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'TextBoxReceiptNumber
        '
        Me.TextBoxReceiptNumber.CanGrow = False
        Me.TextBoxReceiptNumber.DataField = "ReceiptNumber"
        Me.TextBoxReceiptNumber.Height = 0.1875!
        Me.TextBoxReceiptNumber.Left = 0.0!
        Me.TextBoxReceiptNumber.MultiLine = False
        Me.TextBoxReceiptNumber.Name = "TextBoxReceiptNumber"
        Me.TextBoxReceiptNumber.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBoxReceiptNumber.Text = Nothing
        Me.TextBoxReceiptNumber.Top = 0.0!
        Me.TextBoxReceiptNumber.Width = 0.875!
        '
        'TextBoxPositive
        '
        Me.TextBoxPositive.CanGrow = False
        Me.TextBoxPositive.DataField = "PositiveAmount"
        Me.TextBoxPositive.Height = 0.1875!
        Me.TextBoxPositive.Left = 7.1875!
        Me.TextBoxPositive.MultiLine = False
        Me.TextBoxPositive.Name = "TextBoxPositive"
        Me.TextBoxPositive.OutputFormat = resources.GetString("TextBoxPositive.OutputFormat")
        Me.TextBoxPositive.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; w" &
    "hite-space: nowrap; ddo-char-set: 0"
        Me.TextBoxPositive.Text = Nothing
        Me.TextBoxPositive.Top = 0.0!
        Me.TextBoxPositive.Width = 0.875!
        '
        'TextBoxTotal
        '
        Me.TextBoxTotal.CanGrow = False
        Me.TextBoxTotal.DataField = "TotalAmount"
        Me.TextBoxTotal.Height = 0.1875!
        Me.TextBoxTotal.Left = 8.9375!
        Me.TextBoxTotal.MultiLine = False
        Me.TextBoxTotal.Name = "TextBoxTotal"
        Me.TextBoxTotal.OutputFormat = resources.GetString("TextBoxTotal.OutputFormat")
        Me.TextBoxTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; w" &
    "hite-space: nowrap; ddo-char-set: 0"
        Me.TextBoxTotal.Text = Nothing
        Me.TextBoxTotal.Top = 0.0!
        Me.TextBoxTotal.Width = 0.9375!
        '
        'TextBoxReceiptDateTime
        '
        Me.TextBoxReceiptDateTime.CanGrow = False
        Me.TextBoxReceiptDateTime.DataField = "ReceiptDate"
        Me.TextBoxReceiptDateTime.Height = 0.1875!
        Me.TextBoxReceiptDateTime.Left = 0.875!
        Me.TextBoxReceiptDateTime.MultiLine = False
        Me.TextBoxReceiptDateTime.Name = "TextBoxReceiptDateTime"
        Me.TextBoxReceiptDateTime.OutputFormat = resources.GetString("TextBoxReceiptDateTime.OutputFormat")
        Me.TextBoxReceiptDateTime.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBoxReceiptDateTime.Text = Nothing
        Me.TextBoxReceiptDateTime.Top = 0.0!
        Me.TextBoxReceiptDateTime.Width = 1.354!
        '
        'TextBoxAdjustmentType
        '
        Me.TextBoxAdjustmentType.CanGrow = False
        Me.TextBoxAdjustmentType.DataField = "AdjustmentType"
        Me.TextBoxAdjustmentType.Height = 0.1875!
        Me.TextBoxAdjustmentType.Left = 2.396!
        Me.TextBoxAdjustmentType.MultiLine = False
        Me.TextBoxAdjustmentType.Name = "TextBoxAdjustmentType"
        Me.TextBoxAdjustmentType.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBoxAdjustmentType.Text = Nothing
        Me.TextBoxAdjustmentType.Top = 0.0!
        Me.TextBoxAdjustmentType.Width = 1.239!
        '
        'TextBoxUser
        '
        Me.TextBoxUser.CanGrow = False
        Me.TextBoxUser.DataField = "User"
        Me.TextBoxUser.Height = 0.1875!
        Me.TextBoxUser.Left = 4.9375!
        Me.TextBoxUser.MultiLine = False
        Me.TextBoxUser.Name = "TextBoxUser"
        Me.TextBoxUser.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBoxUser.Text = Nothing
        Me.TextBoxUser.Top = 0.0!
        Me.TextBoxUser.Width = 0.875!
        '
        'TextBoxCashDrawer
        '
        Me.TextBoxCashDrawer.CanGrow = False
        Me.TextBoxCashDrawer.DataField = "CashDrawer"
        Me.TextBoxCashDrawer.Height = 0.1875!
        Me.TextBoxCashDrawer.Left = 5.75!
        Me.TextBoxCashDrawer.MultiLine = False
        Me.TextBoxCashDrawer.Name = "TextBoxCashDrawer"
        Me.TextBoxCashDrawer.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBoxCashDrawer.Text = Nothing
        Me.TextBoxCashDrawer.Top = 0.0!
        Me.TextBoxCashDrawer.Width = 0.875!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0!
        Me.Line1.Visible = False
        Me.Line1.Width = 9.875!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 9.875!
        Me.Line1.Y1 = 0.0!
        Me.Line1.Y2 = 0.0!
        '
        'TextBoxNegative
        '
        Me.TextBoxNegative.CanGrow = False
        Me.TextBoxNegative.DataField = "NegativeAmount"
        Me.TextBoxNegative.Height = 0.1875!
        Me.TextBoxNegative.Left = 8.125!
        Me.TextBoxNegative.MultiLine = False
        Me.TextBoxNegative.Name = "TextBoxNegative"
        Me.TextBoxNegative.OutputFormat = resources.GetString("TextBoxNegative.OutputFormat")
        Me.TextBoxNegative.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; w" &
    "hite-space: nowrap; ddo-char-set: 0"
        Me.TextBoxNegative.Text = Nothing
        Me.TextBoxNegative.Top = 0.0!
        Me.TextBoxNegative.Width = 0.8125!
        '
        'TextBoxMemo
        '
        Me.TextBoxMemo.DataField = "Memo"
        Me.TextBoxMemo.Height = 0.188!
        Me.TextBoxMemo.Left = 0.7500001!
        Me.TextBoxMemo.Name = "TextBoxMemo"
        Me.TextBoxMemo.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBoxMemo.Text = Nothing
        Me.TextBoxMemo.Top = 0.291!
        Me.TextBoxMemo.Width = 9.073001!
        '
        'lblMemo
        '
        Me.lblMemo.Height = 0.1666667!
        Me.lblMemo.HyperLink = Nothing
        Me.lblMemo.Left = 0.272!
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblMemo.Text = "Memo:"
        Me.lblMemo.Top = 0.301!
        Me.lblMemo.Width = 0.4479167!
        '
        'TextBoxPaymentType
        '
        Me.TextBoxPaymentType.CanGrow = False
        Me.TextBoxPaymentType.DataField = "PaymentType"
        Me.TextBoxPaymentType.Height = 0.1875!
        Me.TextBoxPaymentType.Left = 3.698!
        Me.TextBoxPaymentType.MultiLine = False
        Me.TextBoxPaymentType.Name = "TextBoxPaymentType"
        Me.TextBoxPaymentType.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap; ddo-char-set: 0"
        Me.TextBoxPaymentType.Text = Nothing
        Me.TextBoxPaymentType.Top = 0.0!
        Me.TextBoxPaymentType.Width = 1.239!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label7, Me.Line, Me.Label9, Me.Label6})
        Me.GroupHeader1.Height = 0.2048611!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        '
        'Label
        '
        Me.Label.Height = 0.15625!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Receipt #"
        Me.Label.Top = 0.0!
        Me.Label.Width = 0.75!
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 7.3125!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label1.Text = "Positive"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 0.75!
        '
        'Label2
        '
        Me.Label2.Height = 0.15625!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 9.125!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: left; ddo-c" &
    "har-set: 0"
        Me.Label2.Text = "            Total"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.75!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.875!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Date/Time"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 0.75!
        '
        'Label4
        '
        Me.Label4.Height = 0.15625!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.396!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Adjustment Type"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 1.146!
        '
        'Label5
        '
        Me.Label5.Height = 0.15625!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.9375!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "User"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.75!
        '
        'Label7
        '
        Me.Label7.Height = 0.15625!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 5.75!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Cash Drawer"
        Me.Label7.Top = 0.0!
        Me.Label7.Width = 0.875!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0!
        Me.Line.LineWeight = 1.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.375!
        Me.Line.Width = 9.875!
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 9.875!
        Me.Line.Y1 = 0.375!
        Me.Line.Y2 = 0.375!
        '
        'Label9
        '
        Me.Label9.Height = 0.1875!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 8.3125!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label9.Text = "Negative"
        Me.Label9.Top = 0.0!
        Me.Label9.Width = 0.625!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.698!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Payment Type"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 1.135!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox5, Me.TextBox6, Me.Label11, Me.TextBox8})
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'TextBox5
        '
        Me.TextBox5.CanGrow = False
        Me.TextBox5.DataField = "PositiveAmount"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 7.1875!
        Me.TextBox5.MultiLine = False
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = resources.GetString("TextBox5.OutputFormat")
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; whi" &
    "te-space: nowrap; ddo-char-set: 0"
        Me.TextBox5.SummaryGroup = "GroupHeader1"
        Me.TextBox5.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBox5.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0625!
        Me.TextBox5.Width = 0.875!
        '
        'TextBox6
        '
        Me.TextBox6.CanGrow = False
        Me.TextBox6.DataField = "TotalAmount"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 9.0625!
        Me.TextBox6.MultiLine = False
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.OutputFormat = resources.GetString("TextBox6.OutputFormat")
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; whi" &
    "te-space: nowrap; ddo-char-set: 0"
        Me.TextBox6.SummaryGroup = "GroupHeader1"
        Me.TextBox6.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBox6.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.0625!
        Me.TextBox6.Width = 0.8125!
        '
        'Label11
        '
        Me.Label11.Height = 0.1875!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 5.8125!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label11.Text = "Totals:"
        Me.Label11.Top = 0.0625!
        Me.Label11.Width = 1.25!
        '
        'TextBox8
        '
        Me.TextBox8.CanGrow = False
        Me.TextBox8.DataField = "NegativeAmount"
        Me.TextBox8.Height = 0.1875!
        Me.TextBox8.Left = 8.125!
        Me.TextBox8.MultiLine = False
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.OutputFormat = resources.GetString("TextBox8.OutputFormat")
        Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; whi" &
    "te-space: nowrap; ddo-char-set: 0"
        Me.TextBox8.SummaryGroup = "GroupHeader1"
        Me.TextBox8.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBox8.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox8.Text = Nothing
        Me.TextBox8.Top = 0.0625!
        Me.TextBox8.Width = 0.8125!
        '
        'LabelVoid
        '
        Me.LabelVoid.Height = 0.1875!
        Me.LabelVoid.HyperLink = Nothing
        Me.LabelVoid.Left = 6.75!
        Me.LabelVoid.Name = "LabelVoid"
        Me.LabelVoid.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: center; dd" &
    "o-char-set: 0"
        Me.LabelVoid.Text = "- VOID -"
        Me.LabelVoid.Top = 0.0!
        Me.LabelVoid.Visible = False
        Me.LabelVoid.Width = 0.5625!
        '
        'SubreportAdjustments
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.MasterReport = False
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 9.875!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 1" &
            "0pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.TextBoxReceiptNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxPositive, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxReceiptDateTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxAdjustmentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxCashDrawer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxNegative, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxPaymentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelVoid, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
End Namespace
