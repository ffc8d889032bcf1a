Imports GrapeCity.ActiveReports.Document.Section

Namespace BrateNo
''' <summary>
''' Lists one row per receipt with date, payment type and posted, applied, unposted and refunded
''' amounts, filled through each control's DataField, plus grand totals in the group footer; the
''' event handlers below only set the header, the payments subreport and memo visibility.
''' </summary>
Public Class rptSubCustOpenPOAs
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Read once in ReportStart, so it must be set before the report runs; later changes do not
    ''' reach lblHeader.
    ''' </summary>
    Public HeaderText As String

    ''' <summary>
    ''' When True, ReportEnd copies the applied and unposted totals into the parent report.
    ''' </summary>
    Public ReturnTotals As Boolean
    ''' <summary>
    ''' When False, subPayments is hidden; when True, a payments subreport is created in
    ''' ReportStart, but Detail_Format only gives it rows in statement mode.
    ''' </summary>
    Public ShowPayments As Boolean
    ''' <summary>
    ''' Chooses the data table and parent type: True reads "POAs" under an rptCustomerStatement,
    ''' False reads "Unapplied" under an rptCustOpenItems.
    ''' </summary>
    Public IsStatement As Boolean
    Public IsInvoice As Boolean

    ''' <summary>
    ''' Zero-based index of the data row the next Detail_Format call reads.
    ''' </summary>
    Dim mRow As Integer = 0

    ''' <summary>
    ''' Copied from the parent once per run and used for every row.
    ''' </summary>
    Dim ShowMemo As Boolean
    Dim ShowPOAMemo As Boolean

    ''' <summary>
    ''' All public flags start as False, so a caller sets them after New and before the report runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSubCustOpenPOAs))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Text1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.subPayments = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtRefund = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtMemo = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblMemo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblHeader = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.txtTotalUnposted = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalApplied = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.txtTotalRefund = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Text1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox5,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtRefund,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtMemo,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lblMemo,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label3,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label5,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label6,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label7,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lblHeader,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Label2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtTotalUnposted,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtTotalApplied,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.txtTotalRefund,System.ComponentModel.ISupportInitialize).BeginInit
        '
        'Detail
        '
        Me.Detail.CanShrink = true
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Text1, Me.TextBox, Me.TextBox3, Me.TextBox4, Me.TextBox5, Me.subPayments, Me.TextBox1, Me.txtRefund, Me.txtMemo, Me.lblMemo})
        Me.Detail.Height = 0.4479167!
        Me.Detail.Name = "Detail"
        '
        'Text1
        '
        Me.Text1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Text1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Text1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Text1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Text1.CanShrink = true
        Me.Text1.DataField = "ReceiptNumber"
        Me.Text1.DistinctField = Nothing
        Me.Text1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Text1.Location = CType(resources.GetObject("Text1.Location"),System.Drawing.PointF)
        Me.Text1.Name = "Text1"
        Me.Text1.OutputFormat = Nothing
        Me.Text1.Size = New System.Drawing.SizeF(0.75!, 0.15625!)
        Me.Text1.Text = Nothing
        '
        'TextBox
        '
        Me.TextBox.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox.CanShrink = true
        Me.TextBox.DataField = "Date"
        Me.TextBox.DistinctField = Nothing
        Me.TextBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBox.Location = CType(resources.GetObject("TextBox.Location"),System.Drawing.PointF)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.OutputFormat = Nothing
        Me.TextBox.Size = New System.Drawing.SizeF(0.8125!, 0.1875!)
        Me.TextBox.Text = Nothing
        '
        'TextBox3
        '
        Me.TextBox3.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.TextBox3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox3.CanShrink = true
        Me.TextBox3.DataField = "Posted"
        Me.TextBox3.DistinctField = Nothing
        Me.TextBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBox3.Location = CType(resources.GetObject("TextBox3.Location"),System.Drawing.PointF)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OutputFormat = "$#,##0.00"
        Me.TextBox3.Size = New System.Drawing.SizeF(0.688!, 0.156!)
        Me.TextBox3.Text = Nothing
        '
        'TextBox4
        '
        Me.TextBox4.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.TextBox4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox4.CanShrink = true
        Me.TextBox4.DataField = "Applied"
        Me.TextBox4.DistinctField = Nothing
        Me.TextBox4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBox4.Location = CType(resources.GetObject("TextBox4.Location"),System.Drawing.PointF)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.OutputFormat = "$#,##0.00"
        Me.TextBox4.Size = New System.Drawing.SizeF(0.668!, 0.156!)
        Me.TextBox4.Text = Nothing
        '
        'TextBox5
        '
        Me.TextBox5.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.TextBox5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox5.CanShrink = true
        Me.TextBox5.DataField = "Unposted"
        Me.TextBox5.DistinctField = Nothing
        Me.TextBox5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBox5.Location = CType(resources.GetObject("TextBox5.Location"),System.Drawing.PointF)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = "$#,##0.00"
        Me.TextBox5.Size = New System.Drawing.SizeF(0.6875!, 0.1875!)
        Me.TextBox5.Text = Nothing
        '
        'subPayments
        '
        Me.subPayments.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.CloseBorder = false
        Me.subPayments.Location = CType(resources.GetObject("subPayments.Location"),System.Drawing.PointF)
        Me.subPayments.Name = "subPayments"
        Me.subPayments.Report = Nothing
        Me.subPayments.Size = New System.Drawing.SizeF(2.6875!, 0.0625!)
        '
        'TextBox1
        '
        Me.TextBox1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox1.DataField = "PaymentType"
        Me.TextBox1.DistinctField = Nothing
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TextBox1.Location = CType(resources.GetObject("TextBox1.Location"),System.Drawing.PointF)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = Nothing
        Me.TextBox1.Size = New System.Drawing.SizeF(2.125!, 0.156!)
        Me.TextBox1.Text = Nothing
        '
        'txtRefund
        '
        Me.txtRefund.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.txtRefund.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRefund.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRefund.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRefund.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRefund.CanShrink = true
        Me.txtRefund.DataField = "Refunded"
        Me.txtRefund.DistinctField = Nothing
        Me.txtRefund.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtRefund.Location = CType(resources.GetObject("txtRefund.Location"),System.Drawing.PointF)
        Me.txtRefund.Name = "txtRefund"
        Me.txtRefund.OutputFormat = "$#,##0.00"
        Me.txtRefund.Size = New System.Drawing.SizeF(0.668!, 0.156!)
        Me.txtRefund.Text = Nothing
        '
        'txtMemo
        '
        Me.txtMemo.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtMemo.CanShrink = true
        Me.txtMemo.DataField = "Memo"
        Me.txtMemo.DistinctField = Nothing
        Me.txtMemo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtMemo.Location = CType(resources.GetObject("txtMemo.Location"),System.Drawing.PointF)
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.OutputFormat = Nothing
        Me.txtMemo.Size = New System.Drawing.SizeF(6.5!, 0.1875!)
        Me.txtMemo.Text = Nothing
        Me.txtMemo.Visible = false
        '
        'lblMemo
        '
        Me.lblMemo.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblMemo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblMemo.HyperLink = Nothing
        Me.lblMemo.Location = CType(resources.GetObject("lblMemo.Location"),System.Drawing.PointF)
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Size = New System.Drawing.SizeF(0.4375!, 0.1875!)
        Me.lblMemo.Text = "Memo:"
        Me.lblMemo.Visible = false
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0!
        Me.PageFooter.Name = "PageFooter"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Label, Me.Label5, Me.Label6, Me.Label7, Me.lblHeader, Me.Line, Me.Label1, Me.Label2})
        Me.GroupHeader1.Height = 0.5104167!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label3
        '
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.HyperLink = Nothing
        Me.Label3.Location = CType(resources.GetObject("Label3.Location"),System.Drawing.PointF)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.SizeF(0.6875!, 0.1875!)
        Me.Label3.Text = "Date:"
        '
        'Label
        '
        Me.Label.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label.HyperLink = Nothing
        Me.Label.Location = CType(resources.GetObject("Label.Location"),System.Drawing.PointF)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.SizeF(0.75!, 0.1875!)
        Me.Label.Text = "Receipt #:"
        '
        'Label5
        '
        Me.Label5.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.HyperLink = Nothing
        Me.Label5.Location = CType(resources.GetObject("Label5.Location"),System.Drawing.PointF)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.SizeF(0.625!, 0.1875!)
        Me.Label5.Text = "Posted:"
        '
        'Label6
        '
        Me.Label6.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.HyperLink = Nothing
        Me.Label6.Location = CType(resources.GetObject("Label6.Location"),System.Drawing.PointF)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.SizeF(0.5625!, 0.1875!)
        Me.Label6.Text = "Applied:"
        '
        'Label7
        '
        Me.Label7.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.Label7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.HyperLink = Nothing
        Me.Label7.Location = CType(resources.GetObject("Label7.Location"),System.Drawing.PointF)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.SizeF(0.6875!, 0.1875!)
        Me.Label7.Text = "Unposted:"
        '
        'lblHeader
        '
        Me.lblHeader.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblHeader.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblHeader.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblHeader.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblHeader.HyperLink = Nothing
        Me.lblHeader.Location = CType(resources.GetObject("lblHeader.Location"),System.Drawing.PointF)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.SizeF(1.875!, 0.25!)
        Me.lblHeader.Text = "Unapplied Payments"
        '
        'Line
        '
        Me.Line.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.LineWeight = 1!
        Me.Line.Name = "Line"
        Me.Line.X1 = 0!
        Me.Line.X2 = 7.375!
        Me.Line.Y1 = 0.25!
        Me.Line.Y2 = 0.25!
        '
        'Label1
        '
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.HyperLink = Nothing
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"),System.Drawing.PointF)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.SizeF(1.3125!, 0.1875!)
        Me.Label1.Text = "Payment Type:"
        '
        'Label2
        '
        Me.Label2.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.HyperLink = Nothing
        Me.Label2.Location = CType(resources.GetObject("Label2.Location"),System.Drawing.PointF)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.SizeF(0.6875!, 0.1875!)
        Me.Label2.Text = "Refunded:"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtTotalUnposted, Me.txtTotalApplied, Me.TextBox2, Me.Line1, Me.txtTotalRefund})
        Me.GroupFooter1.Height = 0.21875!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtTotalUnposted
        '
        Me.txtTotalUnposted.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.txtTotalUnposted.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalUnposted.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalUnposted.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalUnposted.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalUnposted.CanShrink = true
        Me.txtTotalUnposted.DataField = "Unposted"
        Me.txtTotalUnposted.DistinctField = Nothing
        Me.txtTotalUnposted.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTotalUnposted.Location = CType(resources.GetObject("txtTotalUnposted.Location"),System.Drawing.PointF)
        Me.txtTotalUnposted.Name = "txtTotalUnposted"
        Me.txtTotalUnposted.OutputFormat = "$#,##0.00"
        Me.txtTotalUnposted.Size = New System.Drawing.SizeF(0.6875!, 0.1875!)
        Me.txtTotalUnposted.SummaryGroup = "GroupHeader1"
        Me.txtTotalUnposted.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtTotalUnposted.Text = Nothing
        '
        'txtTotalApplied
        '
        Me.txtTotalApplied.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.txtTotalApplied.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalApplied.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalApplied.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalApplied.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalApplied.CanShrink = true
        Me.txtTotalApplied.DataField = "Applied"
        Me.txtTotalApplied.DistinctField = Nothing
        Me.txtTotalApplied.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtTotalApplied.Location = CType(resources.GetObject("txtTotalApplied.Location"),System.Drawing.PointF)
        Me.txtTotalApplied.Name = "txtTotalApplied"
        Me.txtTotalApplied.OutputFormat = "$#,##0.00"
        Me.txtTotalApplied.Size = New System.Drawing.SizeF(0.668!, 0.188!)
        Me.txtTotalApplied.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtTotalApplied.Text = Nothing
        '
        'TextBox2
        '
        Me.TextBox2.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.TextBox2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.TextBox2.CanShrink = true
        Me.TextBox2.DataField = "Posted"
        Me.TextBox2.DistinctField = Nothing
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox2.Location = CType(resources.GetObject("TextBox2.Location"),System.Drawing.PointF)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = "$#,##0.00"
        Me.TextBox2.Size = New System.Drawing.SizeF(0.6875!, 0.1875!)
        Me.TextBox2.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBox2.Text = Nothing
        '
        'Line1
        '
        Me.Line1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line1.LineWeight = 1!
        Me.Line1.Name = "Line1"
        Me.Line1.X1 = 4.35!
        Me.Line1.X2 = 7.3125!
        Me.Line1.Y1 = 0.025!
        Me.Line1.Y2 = 0.025!
        '
        'txtTotalRefund
        '
        Me.txtTotalRefund.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Right
        Me.txtTotalRefund.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalRefund.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalRefund.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalRefund.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtTotalRefund.CanShrink = true
        Me.txtTotalRefund.DataField = "Refunded"
        Me.txtTotalRefund.DistinctField = Nothing
        Me.txtTotalRefund.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtTotalRefund.Location = CType(resources.GetObject("txtTotalRefund.Location"),System.Drawing.PointF)
        Me.txtTotalRefund.Name = "txtTotalRefund"
        Me.txtTotalRefund.OutputFormat = "$#,##0.00"
        Me.txtTotalRefund.Size = New System.Drawing.SizeF(0.688!, 0.156!)
        Me.txtTotalRefund.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtTotalRefund.Text = Nothing
        '
        'rptSubCustOpenPOAs
        '
        Me.PageSettings.PaperHeight = 11!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.375!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        CType(Me.Text1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtRefund,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtMemo,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblMemo,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label3,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label5,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label6,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label7,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lblHeader,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Label2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtTotalUnposted,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtTotalApplied,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.txtTotalRefund,System.ComponentModel.ISupportInitialize).EndInit

    End Sub

    Private Sub rptSubCustOpenPOAs_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart


        ' An empty or Nothing HeaderText compares equal to "" in VB, so the designer caption is
        ' kept.
        If HeaderText <> "" Then
            lblHeader.Text = HeaderText
        End If

        If ShowPayments Then

            ' A new payments subreport is built at each ReportStart; Detail_Format then swaps its
            ' DataSource row by row.
            subPayments.Report = New BrateNo.rptSubCustPOAPayments
        Else
            subPayments.Visible = False
        End If

        If IsStatement Then
            ' When IsStatement is set the parent must be an rptCustomerStatement, otherwise an
            ' rptCustOpenItems; a different parent makes this cast throw.
            Dim rpt As rptCustomerStatement = ParentReport
            ShowMemo = rpt.ShowMemo
        Else
            Dim rpt As rptCustOpenItems = ParentReport
            ShowMemo = rpt.ShowMemo

        End If

    End Sub

    ''' <summary>
    ''' Bound fields fill the text boxes on their own; this handler reads the same row by index only
    ''' to set memo visibility and the payment rows. For example, with 3 rows the calls use mRow 0,
    ''' 1 and 2, and a fourth call finds Count 3 not greater than 3, so it changes nothing.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

        If IsStatement Then
            If ShowPayments Then

                ' Guards against reading past the last row, which would throw.
                If CType(DataSource, DataSet).Tables("POAs").Rows.Count > mRow Then
                    Dim dr1 As DataRow = CType(DataSource, DataSet).Tables("POAs").Rows(mRow)
                    ' subPayments.Report is only set in ReportStart when ShowPayments is True, so
                    ' this must stay inside that check.
                    subPayments.Report.DataSource = dr1.GetChildRows("POAPayments")
                    ' Both branches set Visible explicitly because the controls keep their state
                    ' between rows; a memo shown on one row would otherwise stay shown on the
                    ' next. A DBNull Memo gives "" from ToString, so it stays hidden.
                    If ShowMemo AndAlso dr1("Memo").ToString() <> "" Then
                        lblMemo.Visible = True
                        txtMemo.Visible = True
                    Else
                        lblMemo.Visible = False
                        txtMemo.Visible = False
                    End If
                End If
            End If
        Else
            ' In this branch the payments subreport is never given a DataSource, whatever
            ' ShowPayments holds.
            If CType(DataSource, DataSet).Tables("Unapplied").Rows.Count > mRow Then
                Dim dr1 As DataRow = CType(DataSource, DataSet).Tables("Unapplied").Rows(mRow)
                If ShowMemo AndAlso dr1("Memo").ToString() <> "" Then
                    lblMemo.Visible = True
                    txtMemo.Visible = True
                Else
                    lblMemo.Visible = False
                    txtMemo.Visible = False
                End If
            End If
        End If

        ' Advanced on every detail pass, whichever branch ran, so mRow stays in step with the row
        ' being printed; this assumes Detail formats once per data row, in table order.
        mRow += 1

    End Sub

    Private Sub rptSubCustOpenPOAs_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

        ' Runs after all detail rows, so the GrandTotal boxes hold the sum over every row.
        If ReturnTotals Then
            ' Returning totals needs an rptCustomerStatement parent even when IsStatement is
            ' False.
            Dim rpt As rptCustomerStatement = ParentReport
            ' Only the applied and unposted grand totals are passed back; the posted and refunded
            ' totals stay on this report.
            rpt.dTotalApplied = txtTotalApplied.Value
            rpt.dTotalUnposted = txtTotalUnposted.Value

        End If

    End Sub

    Friend WithEvents txtRefund As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtTotalRefund As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents txtMemo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents lblMemo As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    ''' <summary>
    ''' Must stay WithEvents, because Detail_Format is attached through Handles Detail.Format.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblHeader As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Text1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private subPayments As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' Read by ReportEnd after the last row, when its GrandTotal covers every detail row.
    ''' </summary>
    Private txtTotalUnposted As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtTotalApplied As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
End Namespace
