Namespace BrateNo
Partial Class rptSubCustStmtPayments
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private txtPaymentType As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtAmount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtTotalPaid As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtTotalDebited As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtTotalCharged As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtTotalAmount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents txtGrantor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtGrantee As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtMemo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents lblGrantor As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents lblGrantee As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents lblMemo As GrapeCity.ActiveReports.SectionReportModel.Label

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptSubCustStmtPayments))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.txtPaymentType = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtAmount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtMemo = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblMemo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.txtTotalPaid = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalDebited = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalCharged = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalAmount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtGrantor = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtGrantee = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblGrantor = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblGrantee = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.txtPaymentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPaid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDebited, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalCharged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGrantor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGrantee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPaymentType, Me.txtAmount, Me.TextBox, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.txtMemo, Me.lblMemo, Me.txtGrantor, Me.txtGrantee})
        Me.Detail.Height = 0.5729167!
        Me.Detail.Name = "Detail"
        '
        'txtPaymentType
        '
        Me.txtPaymentType.Border.BottomColor = System.Drawing.Color.Black
        Me.txtPaymentType.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaymentType.Border.LeftColor = System.Drawing.Color.Black
        Me.txtPaymentType.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaymentType.Border.RightColor = System.Drawing.Color.Black
        Me.txtPaymentType.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaymentType.Border.TopColor = System.Drawing.Color.Black
        Me.txtPaymentType.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaymentType.DataField = "Charged"
        Me.txtPaymentType.Height = 0.1875!
        Me.txtPaymentType.Left = 5.8125!
        Me.txtPaymentType.Name = "txtPaymentType"
        Me.txtPaymentType.OutputFormat = resources.GetString("txtPaymentType.OutputFormat")
        Me.txtPaymentType.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtPaymentType.Text = Nothing
        Me.txtPaymentType.Top = 0.0!
        Me.txtPaymentType.Width = 0.625!
        '
        'txtAmount
        '
        Me.txtAmount.Border.BottomColor = System.Drawing.Color.Black
        Me.txtAmount.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAmount.Border.LeftColor = System.Drawing.Color.Black
        Me.txtAmount.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAmount.Border.RightColor = System.Drawing.Color.Black
        Me.txtAmount.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAmount.Border.TopColor = System.Drawing.Color.Black
        Me.txtAmount.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAmount.DataField = "Outstanding"
        Me.txtAmount.Height = 0.1875!
        Me.txtAmount.Left = 6.625!
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.OutputFormat = resources.GetString("txtAmount.OutputFormat")
        Me.txtAmount.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtAmount.Text = Nothing
        Me.txtAmount.Top = 0.0!
        Me.txtAmount.Width = 0.6875!
        '
        'TextBox
        '
        Me.TextBox.Border.BottomColor = System.Drawing.Color.Black
        Me.TextBox.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.Border.LeftColor = System.Drawing.Color.Black
        Me.TextBox.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.Border.RightColor = System.Drawing.Color.Black
        Me.TextBox.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.Border.TopColor = System.Drawing.Color.Black
        Me.TextBox.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.DataField = "Debited"
        Me.TextBox.Height = 0.1875!
        Me.TextBox.Left = 5.0625!
        Me.TextBox.Name = "TextBox"
        Me.TextBox.OutputFormat = resources.GetString("TextBox.OutputFormat")
        Me.TextBox.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.0!
        Me.TextBox.Width = 0.625!
        '
        'TextBox1
        '
        Me.TextBox1.Border.BottomColor = System.Drawing.Color.Black
        Me.TextBox1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.Border.LeftColor = System.Drawing.Color.Black
        Me.TextBox1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.Border.RightColor = System.Drawing.Color.Black
        Me.TextBox1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.Border.TopColor = System.Drawing.Color.Black
        Me.TextBox1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.DataField = "Paid"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 4.375!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0!
        Me.TextBox1.Width = 0.5!
        '
        'TextBox2
        '
        Me.TextBox2.Border.BottomColor = System.Drawing.Color.Black
        Me.TextBox2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.Border.LeftColor = System.Drawing.Color.Black
        Me.TextBox2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.Border.RightColor = System.Drawing.Color.Black
        Me.TextBox2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.Border.TopColor = System.Drawing.Color.Black
        Me.TextBox2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.DataField = "Instrument"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 2.75!
        Me.TextBox2.MultiLine = False
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; white-space: nowrap; "
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.0!
        Me.TextBox2.Width = 1.583333!
        '
        'TextBox3
        '
        Me.TextBox3.Border.BottomColor = System.Drawing.Color.Black
        Me.TextBox3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.Border.LeftColor = System.Drawing.Color.Black
        Me.TextBox3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.Border.RightColor = System.Drawing.Color.Black
        Me.TextBox3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.Border.TopColor = System.Drawing.Color.Black
        Me.TextBox3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.DataField = "ReceiptNumber"
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 0.0!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.0!
        Me.TextBox3.Width = 0.6875!
        '
        'TextBox4
        '
        Me.TextBox4.Border.BottomColor = System.Drawing.Color.Black
        Me.TextBox4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.Border.LeftColor = System.Drawing.Color.Black
        Me.TextBox4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.Border.RightColor = System.Drawing.Color.Black
        Me.TextBox4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.Border.TopColor = System.Drawing.Color.Black
        Me.TextBox4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.DataField = "DocNumber"
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 0.75!
        Me.TextBox4.MultiLine = False
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.0!
        Me.TextBox4.Width = 1.125!
        '
        'TextBox5
        '
        Me.TextBox5.Border.BottomColor = System.Drawing.Color.Black
        Me.TextBox5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.Border.LeftColor = System.Drawing.Color.Black
        Me.TextBox5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.Border.RightColor = System.Drawing.Color.Black
        Me.TextBox5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.Border.TopColor = System.Drawing.Color.Black
        Me.TextBox5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.DataField = "ReceiptDate"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 1.9375!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0!
        Me.TextBox5.Width = 0.6875!
        '
        'txtMemo
        '
        Me.txtMemo.Border.BottomColor = System.Drawing.Color.Black
        Me.txtMemo.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.Border.LeftColor = System.Drawing.Color.Black
        Me.txtMemo.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.Border.RightColor = System.Drawing.Color.Black
        Me.txtMemo.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.Border.TopColor = System.Drawing.Color.Black
        Me.txtMemo.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.CanShrink = True
        Me.txtMemo.DataField = "Memo"
        Me.txtMemo.Height = 0.1875!
        Me.txtMemo.Left = 0.6875!
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtMemo.Text = Nothing
        Me.txtMemo.Top = 0.375!
        Me.txtMemo.Visible = False
        Me.txtMemo.Width = 4.3125!
        '
        'lblMemo
        '
        Me.lblMemo.Border.BottomColor = System.Drawing.Color.Black
        Me.lblMemo.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Border.LeftColor = System.Drawing.Color.Black
        Me.lblMemo.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Border.RightColor = System.Drawing.Color.Black
        Me.lblMemo.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Border.TopColor = System.Drawing.Color.Black
        Me.lblMemo.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Height = 0.1875!
        Me.lblMemo.HyperLink = Nothing
        Me.lblMemo.Left = 0.1875!
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblMemo.Text = "Memo:"
        Me.lblMemo.Top = 0.375!
        Me.lblMemo.Visible = False
        Me.lblMemo.Width = 0.5!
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
        Me.GroupHeader1.CanShrink = True
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label, Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7, Me.lblGrantor, Me.lblGrantee})
        Me.GroupHeader1.Height = 0.375!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label
        '
        Me.Label.Border.BottomColor = System.Drawing.Color.Black
        Me.Label.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.LeftColor = System.Drawing.Color.Black
        Me.Label.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.RightColor = System.Drawing.Color.Black
        Me.Label.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.TopColor = System.Drawing.Color.Black
        Me.Label.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Height = 0.1875!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0!
        Me.Label.Name = "Label"
        Me.Label.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label.Text = "Receipt #:"
        Me.Label.Top = 0.0!
        Me.Label.Width = 0.6875!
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
        Me.Label1.Left = 0.75!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label1.Text = "Doc #:"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 0.75!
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
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 1.9375!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label2.Text = "Date:"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 0.6875!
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
        Me.Label3.Left = 2.75!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label3.Text = "Type:"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 0.75!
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
        Me.Label4.Left = 4.5625!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label4.Text = "Paid:"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.5!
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
        Me.Label5.Left = 5.1875!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label5.Text = "Debited:"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 0.625!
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
        Me.Label6.Left = 5.885417!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label6.Text = "Charged:"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 0.625!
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
        Me.Label7.Left = 6.5625!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label7.Text = "Outstanding:"
        Me.Label7.Top = 0.0!
        Me.Label7.Width = 0.8125!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtTotalPaid, Me.txtTotalDebited, Me.txtTotalCharged, Me.txtTotalAmount, Me.Line})
        Me.GroupFooter1.Height = 0.21875!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtTotalPaid
        '
        Me.txtTotalPaid.Border.BottomColor = System.Drawing.Color.Black
        Me.txtTotalPaid.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalPaid.Border.LeftColor = System.Drawing.Color.Black
        Me.txtTotalPaid.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalPaid.Border.RightColor = System.Drawing.Color.Black
        Me.txtTotalPaid.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalPaid.Border.TopColor = System.Drawing.Color.Black
        Me.txtTotalPaid.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalPaid.DataField = "Paid"
        Me.txtTotalPaid.Height = 0.1875!
        Me.txtTotalPaid.Left = 4.125!
        Me.txtTotalPaid.Name = "txtTotalPaid"
        Me.txtTotalPaid.OutputFormat = resources.GetString("txtTotalPaid.OutputFormat")
        Me.txtTotalPaid.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-fa" &
    "mily: Tahoma; "
        Me.txtTotalPaid.SummaryGroup = "GroupHeader1"
        Me.txtTotalPaid.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalPaid.Text = Nothing
        Me.txtTotalPaid.Top = 0.0625!
        Me.txtTotalPaid.Width = 0.75!
        '
        'txtTotalDebited
        '
        Me.txtTotalDebited.Border.BottomColor = System.Drawing.Color.Black
        Me.txtTotalDebited.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalDebited.Border.LeftColor = System.Drawing.Color.Black
        Me.txtTotalDebited.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalDebited.Border.RightColor = System.Drawing.Color.Black
        Me.txtTotalDebited.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalDebited.Border.TopColor = System.Drawing.Color.Black
        Me.txtTotalDebited.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalDebited.DataField = "Debited"
        Me.txtTotalDebited.Height = 0.1875!
        Me.txtTotalDebited.Left = 4.9375!
        Me.txtTotalDebited.Name = "txtTotalDebited"
        Me.txtTotalDebited.OutputFormat = resources.GetString("txtTotalDebited.OutputFormat")
        Me.txtTotalDebited.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-f" &
    "amily: Tahoma; "
        Me.txtTotalDebited.SummaryGroup = "GroupHeader1"
        Me.txtTotalDebited.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalDebited.Text = Nothing
        Me.txtTotalDebited.Top = 0.0625!
        Me.txtTotalDebited.Width = 0.75!
        '
        'txtTotalCharged
        '
        Me.txtTotalCharged.Border.BottomColor = System.Drawing.Color.Black
        Me.txtTotalCharged.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalCharged.Border.LeftColor = System.Drawing.Color.Black
        Me.txtTotalCharged.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalCharged.Border.RightColor = System.Drawing.Color.Black
        Me.txtTotalCharged.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalCharged.Border.TopColor = System.Drawing.Color.Black
        Me.txtTotalCharged.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalCharged.DataField = "Charged"
        Me.txtTotalCharged.Height = 0.1875!
        Me.txtTotalCharged.Left = 5.75!
        Me.txtTotalCharged.Name = "txtTotalCharged"
        Me.txtTotalCharged.OutputFormat = resources.GetString("txtTotalCharged.OutputFormat")
        Me.txtTotalCharged.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-f" &
    "amily: Tahoma; "
        Me.txtTotalCharged.SummaryGroup = "GroupHeader1"
        Me.txtTotalCharged.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalCharged.Text = Nothing
        Me.txtTotalCharged.Top = 0.0625!
        Me.txtTotalCharged.Width = 0.6875!
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.Border.BottomColor = System.Drawing.Color.Black
        Me.txtTotalAmount.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalAmount.Border.LeftColor = System.Drawing.Color.Black
        Me.txtTotalAmount.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalAmount.Border.RightColor = System.Drawing.Color.Black
        Me.txtTotalAmount.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalAmount.Border.TopColor = System.Drawing.Color.Black
        Me.txtTotalAmount.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalAmount.DataField = "Outstanding"
        Me.txtTotalAmount.Height = 0.1875!
        Me.txtTotalAmount.Left = 6.5!
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.OutputFormat = resources.GetString("txtTotalAmount.OutputFormat")
        Me.txtTotalAmount.Style = "ddo-char-set: 0; text-align: right; font-weight: bold; font-size: 8.25pt; font-f" &
    "amily: Tahoma; "
        Me.txtTotalAmount.SummaryGroup = "GroupHeader1"
        Me.txtTotalAmount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.txtTotalAmount.Text = Nothing
        Me.txtTotalAmount.Top = 0.0625!
        Me.txtTotalAmount.Width = 0.8125!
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
        Me.Line.Left = 4.125!
        Me.Line.LineWeight = 1.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.025!
        Me.Line.Width = 3.1875!
        Me.Line.X1 = 4.125!
        Me.Line.X2 = 7.3125!
        Me.Line.Y1 = 0.025!
        Me.Line.Y2 = 0.025!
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
        Me.txtGrantor.CanShrink = True
        Me.txtGrantor.DataField = "Grantor"
        Me.txtGrantor.Height = 0.188!
        Me.txtGrantor.Left = 1.0!
        Me.txtGrantor.Name = "txtGrantor"
        Me.txtGrantor.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtGrantor.Top = 0.1875!
        Me.txtGrantor.Width = 2.125!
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
        Me.txtGrantee.CanShrink = True
        Me.txtGrantee.DataField = "Grantee"
        Me.txtGrantee.Height = 0.188!
        Me.txtGrantee.Left = 4.25!
        Me.txtGrantee.Name = "txtGrantee"
        Me.txtGrantee.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; white-space: nowrap; "
        Me.txtGrantee.Top = 0.1875!
        Me.txtGrantee.Width = 2.125!
        '
        'lblGrantor
        '
        Me.lblGrantor.Border.BottomColor = System.Drawing.Color.Black
        Me.lblGrantor.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantor.Border.LeftColor = System.Drawing.Color.Black
        Me.lblGrantor.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantor.Border.RightColor = System.Drawing.Color.Black
        Me.lblGrantor.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantor.Border.TopColor = System.Drawing.Color.Black
        Me.lblGrantor.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantor.Height = 0.1875!
        Me.lblGrantor.HyperLink = Nothing
        Me.lblGrantor.Left = 1.0!
        Me.lblGrantor.Name = "lblGrantor"
        Me.lblGrantor.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblGrantor.Text = "Grantor:"
        Me.lblGrantor.Top = 0.1875!
        Me.lblGrantor.Width = 0.5625!
        '
        'lblGrantee
        '
        Me.lblGrantee.Border.BottomColor = System.Drawing.Color.Black
        Me.lblGrantee.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantee.Border.LeftColor = System.Drawing.Color.Black
        Me.lblGrantee.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantee.Border.RightColor = System.Drawing.Color.Black
        Me.lblGrantee.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantee.Border.TopColor = System.Drawing.Color.Black
        Me.lblGrantee.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrantee.Height = 0.1875!
        Me.lblGrantee.HyperLink = Nothing
        Me.lblGrantee.Left = 4.25!
        Me.lblGrantee.Name = "lblGrantee"
        Me.lblGrantee.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblGrantee.Text = "Grantee:"
        Me.lblGrantee.Top = 0.1875!
        Me.lblGrantee.Width = 0.5625!
        '
        'rptSubCustStmtPayments
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.427083!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-" &
            "size: 10pt; color: Black; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ", "Heading3", "Normal"))
        CType(Me.txtPaymentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPaid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDebited, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalCharged, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGrantor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGrantee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
End Namespace
