Namespace BrateNo
Partial Public Class rptSubCustStmtReceiptItems
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSubCustStmtReceiptItems))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.txtReceiptNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDocNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtRecordDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtInstrument = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPaid = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtDebited = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtCharged = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtOutstanding = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.txtReceiptNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRecordDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInstrument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDebited, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCharged, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOutstanding, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtReceiptNumber, Me.txtDocNumber, Me.txtRecordDate, Me.txtInstrument, Me.txtPaid, Me.txtDebited, Me.txtCharged, Me.txtOutstanding})
        Me.Detail.Height = 0.125!
        Me.Detail.Name = "Detail"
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
        'txtReceiptNumber
        '
        Me.txtReceiptNumber.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtReceiptNumber.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtReceiptNumber.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtReceiptNumber.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtReceiptNumber.DataField = "ReceiptNumber"
        Me.txtReceiptNumber.DistinctField = Nothing
        Me.txtReceiptNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReceiptNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtReceiptNumber.Location = CType(resources.GetObject("txtReceiptNumber.Location"), System.Drawing.PointF)
        Me.txtReceiptNumber.Name = "txtReceiptNumber"
        Me.txtReceiptNumber.OutputFormat = Nothing
        Me.txtReceiptNumber.Size = New System.Drawing.SizeF(0.5624999!, 0.1875!)
        '
        'txtDocNumber
        '
        Me.txtDocNumber.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDocNumber.DataField = "DocNumber"
        Me.txtDocNumber.DistinctField = Nothing
        Me.txtDocNumber.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDocNumber.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDocNumber.Location = CType(resources.GetObject("txtDocNumber.Location"), System.Drawing.PointF)
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.OutputFormat = Nothing
        Me.txtDocNumber.Size = New System.Drawing.SizeF(0.7708333!, 0.1875!)
        '
        'txtRecordDate
        '
        Me.txtRecordDate.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecordDate.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecordDate.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecordDate.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtRecordDate.DataField = "RecordDate"
        Me.txtRecordDate.DistinctField = Nothing
        Me.txtRecordDate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecordDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtRecordDate.Location = CType(resources.GetObject("txtRecordDate.Location"), System.Drawing.PointF)
        Me.txtRecordDate.Name = "txtRecordDate"
        Me.txtRecordDate.OutputFormat = Nothing
        Me.txtRecordDate.Size = New System.Drawing.SizeF(0.8125!, 0.1875!)
        '
        'txtInstrument
        '
        Me.txtInstrument.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtInstrument.CanShrink = True
        Me.txtInstrument.DataField = "Instrument"
        Me.txtInstrument.DistinctField = Nothing
        Me.txtInstrument.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstrument.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtInstrument.Location = CType(resources.GetObject("txtInstrument.Location"), System.Drawing.PointF)
        Me.txtInstrument.MultiLine = False
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.OutputFormat = Nothing
        Me.txtInstrument.Size = New System.Drawing.SizeF(1.6875!, 0.1875!)
        Me.txtInstrument.WordWrap = False
        '
        'txtPaid
        '
        Me.txtPaid.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.txtPaid.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaid.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaid.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaid.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPaid.DataField = "Paid"
        Me.txtPaid.DistinctField = Nothing
        Me.txtPaid.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPaid.Location = CType(resources.GetObject("txtPaid.Location"), System.Drawing.PointF)
        Me.txtPaid.Name = "txtPaid"
        Me.txtPaid.OutputFormat = "$#,##0.00"
        Me.txtPaid.Size = New System.Drawing.SizeF(0.625!, 0.1875!)
        Me.txtPaid.Text = "$0.00"
        '
        'txtDebited
        '
        Me.txtDebited.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.txtDebited.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDebited.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDebited.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDebited.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtDebited.DataField = "Debited"
        Me.txtDebited.DistinctField = Nothing
        Me.txtDebited.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDebited.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDebited.Location = CType(resources.GetObject("txtDebited.Location"), System.Drawing.PointF)
        Me.txtDebited.Name = "txtDebited"
        Me.txtDebited.OutputFormat = "$#,##0.00"
        Me.txtDebited.Size = New System.Drawing.SizeF(0.625!, 0.1875!)
        Me.txtDebited.Text = "$0.00"
        '
        'txtCharged
        '
        Me.txtCharged.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.txtCharged.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCharged.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCharged.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCharged.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCharged.DataField = "Charged"
        Me.txtCharged.DistinctField = Nothing
        Me.txtCharged.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCharged.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCharged.Location = CType(resources.GetObject("txtCharged.Location"), System.Drawing.PointF)
        Me.txtCharged.Name = "txtCharged"
        Me.txtCharged.OutputFormat = "$#,##0.00"
        Me.txtCharged.Size = New System.Drawing.SizeF(0.625!, 0.1875!)
        Me.txtCharged.Text = "$0.00"
        '
        'txtOutstanding
        '
        Me.txtOutstanding.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.txtOutstanding.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtOutstanding.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtOutstanding.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtOutstanding.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtOutstanding.DataField = "Outstanding"
        Me.txtOutstanding.DistinctField = Nothing
        Me.txtOutstanding.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutstanding.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtOutstanding.Location = CType(resources.GetObject("txtOutstanding.Location"), System.Drawing.PointF)
        Me.txtOutstanding.Name = "txtOutstanding"
        Me.txtOutstanding.OutputFormat = "$#,##0.00"
        Me.txtOutstanding.Size = New System.Drawing.SizeF(0.5625!, 0.1875!)
        Me.txtOutstanding.Text = "$0.00"
        '
        'rptSubCustStmtReceiptItems
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.229167!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        CType(Me.txtReceiptNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRecordDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInstrument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDebited, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCharged, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOutstanding, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private txtReceiptNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtRecordDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtInstrument As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtPaid As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtDebited As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtCharged As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private txtOutstanding As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
