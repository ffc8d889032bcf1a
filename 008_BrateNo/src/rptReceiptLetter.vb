Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.SectionReportModel
Imports BrateNo.Common
Imports BrateNo.Common.POCO

Namespace BrateNo
''' <summary>
''' Letter-size receipt report with three sections. The page header holds the office address,
''' receipt number and time, customer, user, drawer and a reprint/void stamp. The Detail section
''' holds the fees and payments subreports and the totals. A caller builds it, calls GetReportData
''' with a receipt ID, and only then runs it. Until then every data label is blank and both
''' subreports have no report.
''' </summary>
Public Class rptReceiptLetter
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Only builds the layout. No data is read here, so the report prints empty labels unless
    ''' GetReportData runs before the report starts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptReceiptLetter))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.lblReceiptTitle = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCounty = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDateTime = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.lblUser = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDrawer = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblReprint = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblAdd1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblAdd2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCityStateZip = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtCustomer = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.subFees = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.lblTotalFees = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblAmountReceived = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblChange = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.subPayments = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.lblBalance = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblBalanceHeader = New GrapeCity.ActiveReports.SectionReportModel.Label
        CType(Me.lblReceiptTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDateTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDrawer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblReprint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAdd1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAdd2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCityStateZip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTotalFees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAmountReceived, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblChange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblBalanceHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.subFees, Me.lblTotalFees, Me.Label5, Me.Label6, Me.Label7, Me.lblAmountReceived, Me.lblChange, Me.Label3, Me.subPayments, Me.lblBalance, Me.lblBalanceHeader})
        Me.Detail.Height = 2.082639!
        Me.Detail.Name = "Detail"
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblReceiptTitle, Me.lblCounty, Me.lblDateTime, Me.Line, Me.lblUser, Me.Label, Me.Label1, Me.lblDrawer, Me.Label4, Me.lblReprint, Me.lblAdd1, Me.lblAdd2, Me.lblCityStateZip, Me.txtCustomer})
        Me.PageHeader.Height = 1.59375!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0.1354167!
        Me.PageFooter.Name = "PageFooter"
        '
        'lblReceiptTitle
        '
        Me.lblReceiptTitle.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReceiptTitle.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReceiptTitle.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReceiptTitle.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReceiptTitle.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReceiptTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblReceiptTitle.HyperLink = Nothing
        Me.lblReceiptTitle.Location = CType(resources.GetObject("lblReceiptTitle.Location"), System.Drawing.PointF)
        Me.lblReceiptTitle.Name = "lblReceiptTitle"
        Me.lblReceiptTitle.Size = New System.Drawing.SizeF(2.75!, 0.25!)
        Me.lblReceiptTitle.Text = "Receipt"
        '
        'lblCounty
        '
        Me.lblCounty.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblCounty.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCounty.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCounty.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCounty.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCounty.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCounty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCounty.HyperLink = Nothing
        Me.lblCounty.Location = CType(resources.GetObject("lblCounty.Location"), System.Drawing.PointF)
        Me.lblCounty.Name = "lblCounty"
        Me.lblCounty.Size = New System.Drawing.SizeF(2.4375!, 0.2!)
        Me.lblCounty.Text = ""
        '
        'lblDateTime
        '
        Me.lblDateTime.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDateTime.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDateTime.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDateTime.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDateTime.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDateTime.HyperLink = Nothing
        Me.lblDateTime.Location = CType(resources.GetObject("lblDateTime.Location"), System.Drawing.PointF)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.SizeF(2.5625!, 0.2!)
        Me.lblDateTime.Text = ""
        '
        'Line
        '
        Me.Line.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 7.4375!
        Me.Line.Y1 = 0.6875!
        Me.Line.Y2 = 0.6875!
        '
        'lblUser
        '
        Me.lblUser.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblUser.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblUser.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblUser.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblUser.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUser.HyperLink = Nothing
        Me.lblUser.Location = CType(resources.GetObject("lblUser.Location"), System.Drawing.PointF)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.SizeF(3.125!, 0.2!)
        Me.lblUser.Text = ""
        '
        'Label
        '
        Me.Label.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label.HyperLink = Nothing
        Me.Label.Location = CType(resources.GetObject("Label.Location"), System.Drawing.PointF)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.SizeF(1.0!, 0.2!)
        Me.Label.Text = "Customer:"
        '
        'Label1
        '
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.HyperLink = Nothing
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.PointF)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.SizeF(1.0!, 0.2!)
        Me.Label1.Text = "User:"
        '
        'lblDrawer
        '
        Me.lblDrawer.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDrawer.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDrawer.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDrawer.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblDrawer.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrawer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDrawer.HyperLink = Nothing
        Me.lblDrawer.Location = CType(resources.GetObject("lblDrawer.Location"), System.Drawing.PointF)
        Me.lblDrawer.Name = "lblDrawer"
        Me.lblDrawer.Size = New System.Drawing.SizeF(3.125!, 0.2!)
        Me.lblDrawer.Text = ""
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.HyperLink = Nothing
        Me.Label4.Location = CType(resources.GetObject("Label4.Location"), System.Drawing.PointF)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.SizeF(1.0!, 0.2!)
        Me.Label4.Text = "Drawer:"
        '
        'lblReprint
        '
        Me.lblReprint.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReprint.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReprint.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReprint.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblReprint.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReprint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblReprint.HyperLink = Nothing
        Me.lblReprint.Location = CType(resources.GetObject("lblReprint.Location"), System.Drawing.PointF)
        Me.lblReprint.Name = "lblReprint"
        Me.lblReprint.Size = New System.Drawing.SizeF(2.5625!, 0.2!)
        Me.lblReprint.Text = ""
        '
        'lblAdd1
        '
        Me.lblAdd1.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblAdd1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAdd1.HyperLink = Nothing
        Me.lblAdd1.Location = CType(resources.GetObject("lblAdd1.Location"), System.Drawing.PointF)
        Me.lblAdd1.Name = "lblAdd1"
        Me.lblAdd1.Size = New System.Drawing.SizeF(2.4375!, 0.1875!)
        Me.lblAdd1.Text = ""
        '
        'lblAdd2
        '
        Me.lblAdd2.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblAdd2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAdd2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAdd2.HyperLink = Nothing
        Me.lblAdd2.Location = CType(resources.GetObject("lblAdd2.Location"), System.Drawing.PointF)
        Me.lblAdd2.Name = "lblAdd2"
        Me.lblAdd2.Size = New System.Drawing.SizeF(2.4375!, 0.1875!)
        Me.lblAdd2.Text = ""
        '
        'lblCityStateZip
        '
        Me.lblCityStateZip.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblCityStateZip.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCityStateZip.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCityStateZip.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCityStateZip.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblCityStateZip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCityStateZip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCityStateZip.HyperLink = Nothing
        Me.lblCityStateZip.Location = CType(resources.GetObject("lblCityStateZip.Location"), System.Drawing.PointF)
        Me.lblCityStateZip.Name = "lblCityStateZip"
        Me.lblCityStateZip.Size = New System.Drawing.SizeF(2.4375!, 0.1875!)
        Me.lblCityStateZip.Text = ""
        '
        'txtCustomer
        '
        Me.txtCustomer.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCustomer.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCustomer.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCustomer.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtCustomer.DistinctField = Nothing
        Me.txtCustomer.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCustomer.Location = CType(resources.GetObject("txtCustomer.Location"), System.Drawing.PointF)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.OutputFormat = Nothing
        Me.txtCustomer.Size = New System.Drawing.SizeF(3.125!, 0.2!)
        '
        'Label2
        '
        Me.Label2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.HyperLink = Nothing
        Me.Label2.Location = CType(resources.GetObject("Label2.Location"), System.Drawing.PointF)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.SizeF(1.0!, 0.2!)
        Me.Label2.Text = "Fees:"
        '
        'subFees
        '
        Me.subFees.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subFees.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subFees.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subFees.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subFees.CloseBorder = False
        Me.subFees.Location = CType(resources.GetObject("subFees.Location"), System.Drawing.PointF)
        Me.subFees.Name = "subFees"
        Me.subFees.Report = Nothing
        Me.subFees.Size = New System.Drawing.SizeF(7.4375!, 0.0625!)
        '
        'lblTotalFees
        '
        Me.lblTotalFees.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblTotalFees.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblTotalFees.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblTotalFees.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblTotalFees.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblTotalFees.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalFees.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTotalFees.HyperLink = Nothing
        Me.lblTotalFees.Location = CType(resources.GetObject("lblTotalFees.Location"), System.Drawing.PointF)
        Me.lblTotalFees.Name = "lblTotalFees"
        Me.lblTotalFees.Size = New System.Drawing.SizeF(1.25!, 0.2!)
        Me.lblTotalFees.Text = ""
        '
        'Label5
        '
        Me.Label5.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.HyperLink = Nothing
        Me.Label5.Location = CType(resources.GetObject("Label5.Location"), System.Drawing.PointF)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.SizeF(1.4375!, 0.2!)
        Me.Label5.Text = "Total Fees:"
        '
        'Label6
        '
        Me.Label6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.HyperLink = Nothing
        Me.Label6.Location = CType(resources.GetObject("Label6.Location"), System.Drawing.PointF)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.SizeF(1.4375!, 0.2!)
        Me.Label6.Text = "Amount Received:"
        '
        'Label7
        '
        Me.Label7.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.HyperLink = Nothing
        Me.Label7.Location = CType(resources.GetObject("Label7.Location"), System.Drawing.PointF)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.SizeF(1.4375!, 0.2!)
        Me.Label7.Text = "Change:"
        '
        'lblAmountReceived
        '
        Me.lblAmountReceived.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblAmountReceived.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAmountReceived.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAmountReceived.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAmountReceived.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblAmountReceived.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountReceived.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAmountReceived.HyperLink = Nothing
        Me.lblAmountReceived.Location = CType(resources.GetObject("lblAmountReceived.Location"), System.Drawing.PointF)
        Me.lblAmountReceived.Name = "lblAmountReceived"
        Me.lblAmountReceived.Size = New System.Drawing.SizeF(1.25!, 0.2!)
        Me.lblAmountReceived.Text = ""
        '
        'lblChange
        '
        Me.lblChange.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblChange.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblChange.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblChange.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblChange.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblChange.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblChange.HyperLink = Nothing
        Me.lblChange.Location = CType(resources.GetObject("lblChange.Location"), System.Drawing.PointF)
        Me.lblChange.Name = "lblChange"
        Me.lblChange.Size = New System.Drawing.SizeF(1.25!, 0.2!)
        Me.lblChange.Text = ""
        '
        'Label3
        '
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.HyperLink = Nothing
        Me.Label3.Location = CType(resources.GetObject("Label3.Location"), System.Drawing.PointF)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.SizeF(2.1875!, 0.2!)
        Me.Label3.Text = "Payments & Refunds:"
        '
        'subPayments
        '
        Me.subPayments.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.subPayments.CloseBorder = False
        Me.subPayments.Location = CType(resources.GetObject("subPayments.Location"), System.Drawing.PointF)
        Me.subPayments.Name = "subPayments"
        Me.subPayments.Report = Nothing
        Me.subPayments.Size = New System.Drawing.SizeF(7.4375!, 0.0625!)
        '
        'lblBalance
        '
        Me.lblBalance.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblBalance.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalance.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalance.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalance.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBalance.HyperLink = Nothing
        Me.lblBalance.Location = CType(resources.GetObject("lblBalance.Location"), System.Drawing.PointF)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.SizeF(1.25!, 0.2!)
        Me.lblBalance.Text = ""
        '
        'lblBalanceHeader
        '
        Me.lblBalanceHeader.Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center
        Me.lblBalanceHeader.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalanceHeader.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalanceHeader.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalanceHeader.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblBalanceHeader.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalanceHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblBalanceHeader.HyperLink = Nothing
        Me.lblBalanceHeader.Location = CType(resources.GetObject("lblBalanceHeader.Location"), System.Drawing.PointF)
        Me.lblBalanceHeader.Name = "lblBalanceHeader"
        Me.lblBalanceHeader.Size = New System.Drawing.SizeF(2.5!, 0.2!)
        Me.lblBalanceHeader.Text = "Balance:"
        '
        'rptReceiptLetter
        '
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
        CType(Me.lblReceiptTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCounty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDateTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDrawer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblReprint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAdd1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAdd2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCityStateZip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTotalFees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAmountReceived, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblChange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBalance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblBalanceHeader, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' These three sections are added to Sections in header, detail, footer order at the end of
    ''' InitializeComponent.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader = Nothing
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail = Nothing
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter = Nothing
    Private lblReceiptTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCounty As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblDateTime As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private lblUser As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblDrawer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Hidden or shown, with its text set, only inside the found-receipt branch of GetReportData.
    ''' If no receipt row matches, it keeps its designer state.
    ''' </summary>
    Private lblReprint As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblAdd1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblAdd2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblCityStateZip As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtCustomer As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Its Report stays Nothing from the designer until GetReportData assigns an rptSubReceiptItems
    ''' instance.
    ''' </summary>
    Private subFees As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private lblTotalFees As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblAmountReceived As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblChange As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Its Report stays Nothing from the designer until GetReportData assigns an
    ''' rptSubReceiptPayments instance bound to the payments table.
    ''' </summary>
    Private subPayments As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private lblBalance As GrapeCity.ActiveReports.SectionReportModel.Label
    Private lblBalanceHeader As GrapeCity.ActiveReports.SectionReportModel.Label

    ''' <summary>
    ''' The one-row table gives the report a data source of exactly one record, so the Detail
    ''' section (fees, payments, totals) renders once.
    ''' </summary>
    Private Sub rptReceiptLetter_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
        Dim dt As New DataTable
        dt.Columns.Add("ID")
        Dim dr As DataRow
        dr = dt.NewRow
        dr("ID") = 1
        dt.Rows.Add(dr)
        ' The table replaces any DataSource the caller set, because it is assigned when the report
        ' starts.
        Me.DataSource = dt
    End Sub

    ''' <summary>
    ''' Must be called before the report runs. It fills the header and totals, binds both
    ''' subreports, and marks the receipt as printed in the database, even if the report is never
    ''' shown afterwards.
    ''' </summary>
    Sub GetReportData(ReceiptID As Integer)

        ' Filled only when the receipt row is found. It feeds both the customer address box and
        ' the balance lookup.
        Dim CustInfo As EnumsAndStructs.CustomerInfo
        Dim cn As New OleDb.OleDbConnection
        Dim cm As New OleDb.OleDbCommand
        Dim sql As String
        Dim rd As OleDb.OleDbDataReader = Nothing
        ' These three sums start at 0. Only dblReceiptTotal is accumulated in the loop; the other
        ' two come from single scalar queries.
        Dim dblReceiptTotal As Double
        Dim dblTransTotal As Double
        Dim dblProvisionalTotal As Double
        ' Columns added by name only are string columns, so every value stored in these two tables
        ' is text. Currency amounts are formatted before they go in.
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        Dim dr As DataRow
        Dim str As String
        ' The services use SqlConnectionString, while the OLE DB queries below use DBConStr.
        Dim fnctsrv = New Services.UtilitiesService(SqlConnectionString)
        ' Read once up front. At the end it decides whether the fee subreport gets a breakdown
        ' list or an empty one.
        Dim showFeeItemDetailBuiltin = fnctsrv.GetBooleanOption(New Criteria.OptionCriteria("rec_show_fee_item_detail_builtin"))
        dt.Columns.Add("DocNumber")
        dt.Columns.Add("Instrument")
        dt.Columns.Add("Pages")
        dt.Columns.Add("Fees")
        dt.Columns.Add("ReceiptItemID")
        dt2.Columns.Add("PaymentType")
        dt2.Columns.Add("Total")
        cn.ConnectionString = DBConStr
        ' The Finally block closes the reader, disposes the command and closes the connection even
        ' if a query throws. The reader starts as Nothing so that block can test it.
        Try
        cn.Open()
        cm.Connection = cn
        sql = "SELECT Receipts.ReceiptNumber, Receipts.CustomerName, Receipts.CustomerAdd1," _
            & " Receipts.CustomerAdd2, Receipts.CustomerCity, Receipts.CustomerState," _
            & " Receipts.CustomerZip, Receipts.Printed, Receipts.ReceiptDateTime, Users.FullName," _
            & " CashDrawers.Name AS CashDrawer, Receipts.Void, Customers.CustomerID, Customers.Credit," _
            & " Customers.Debit" _
            & " FROM ((Receipts LEFT JOIN Users ON Receipts.UserID = Users.UserID) " _
                & "LEFT JOIN CashDrawers ON Receipts.CashDrawerID = CashDrawers.CashDrawerID)" _
                & " LEFT JOIN Customers ON Receipts.CustomerID = Customers.CustomerID" _
            & " WHERE ReceiptID = " & ReceiptID

        cm.CommandText = sql
        rd = cm.ExecuteReader
        ' If no receipt matches, the header labels stay blank, but fees and payments are still
        ' queried and the Printed flag is still set.
        If rd.Read Then
            CustInfo = New EnumsAndStructs.CustomerInfo
            ' Appending an empty string turns a database null into "", and Val("") is 0. A receipt
            ' with no linked customer therefore gets CustomerID 0.
            CustInfo.CustomerID = Val(rd("CustomerID") & "")
            CustInfo.Name = rd("CustomerName") & ""
            CustInfo.Address1 = rd("CustomerAdd1") & ""
            CustInfo.Address2 = rd("CustomerAdd2") & ""
            CustInfo.City = rd("CustomerCity") & ""
            CustInfo.State = rd("CustomerState") & ""
            CustInfo.Zip = rd("CustomerZip") & ""
            Me.lblReceiptTitle.Text = "Receipt #" & rd("ReceiptNumber") & ""
            ' The pattern gives a 12-hour clock, so a receipt at 14:05 shows 2:05 PM.
            Me.lblDateTime.Text = Format(rd("ReceiptDateTime"), "MM/dd/yyyy h:mm tt")
            Me.lblCounty.Text = AppOptions.GetOption("county_name") & " " & AppOptions.GetOption("office_name")
            Me.lblAdd1.Text = AppOptions.GetOption("office_add1")
            Me.lblAdd2.Text = AppOptions.GetOption("office_add2")
            ' City, then comma and space, state, two spaces, zip.
            Me.lblCityStateZip.Text = AppOptions.GetOption("office_city") & ", " & AppOptions.GetOption("office_state") & "  " & AppOptions.GetOption("office_zip")
            Me.txtCustomer.Text = modMain.FormatAddress(CustInfo)
            Me.lblUser.Text = rd("FullName") & ""
            Me.lblDrawer.Text = rd("CashDrawer") & ""
            ' The balance appears only for customers with Debit or Credit set to 1; otherwise both
            ' balance labels are hidden.
            If Val(rd("Debit") & "") = 1 Or Val(rd("Credit") & "") = 1 Then
                ' This reuses the formatted receipt time set above, so lblDateTime must be filled
                ' first.
                lblBalanceHeader.Text = "Balance as of " & Me.lblDateTime.Text & ":"
                ' The receipt's own time is the cutoff for the balance, not the current time.
                lblBalance.Text = Format(GetCustomerBalance(CustInfo.CustomerID, Convert.ToDateTime(rd("ReceiptDateTime") & "")), "Currency")
            Else
                lblBalanceHeader.Visible = False
                lblBalance.Visible = False
            End If
            ' Void is tested before Printed, so a voided receipt shows "VOID" even if it was
            ' printed before.
            If rd("Void") = modMain.SQL_TRUE Then
                ' The stamp shows the current time, not the receipt time.
                Me.lblReprint.Text = "VOID: " & Format(Now(), "MM/dd/yyyy h:mm tt") & ""
                Me.lblReprint.Visible = True
            ElseIf rd("Printed") & "" = "True" Then
                Me.lblReprint.Text = "Reprint: " & Format(Now(), "MM/dd/yyyy h:mm tt") & ""
                Me.lblReprint.Visible = True
            Else
                Me.lblReprint.Visible = False
            End If
        End If
        ' The reader must be closed before the same command and connection can open the next
        ' reader.
        rd.Close()

        Dim fliSvc = New Services.ReceiptService(SqlConnectionString)
        ' Fetched once for the whole receipt, then filtered per receipt item inside the loop
        ' below.
        Dim fliLi = fliSvc.GetFeeItemsToBeViewedAsReceiptLineItems(ReceiptID)

        sql = "SELECT ReceiptItems.DocID, ReceiptItems.Description, ReceiptItems.ChargeTotal," _
            & " ReceiptItems.ReceiptItemID, Documents.DocNumber, Instruments.Name AS Instrument," _
            & " ReceiptInputs.Value AS Pages" _
            & " FROM (((ReceiptItems LEFT JOIN Documents ON ReceiptItems.DocID = Documents.DocID)" _
            & " LEFT JOIN ReceiptInputs ON ReceiptItems.ReceiptItemID = ReceiptInputs.ReceiptItemID" _
            & " AND FeeInputID = 1) LEFT JOIN DocInstruments ON Documents.DocID = DocInstruments.DocID)" _
            & " LEFT JOIN Instruments ON DocInstruments.InstrumentID = Instruments.InstrumentID" _
            & " WHERE ReceiptItems.ReceiptID = " & ReceiptID

        cm.CommandText = sql
        rd = cm.ExecuteReader

        While rd.Read

            Dim rid As Integer = rd("ReceiptItemID")
            ' Breakdown items for this receipt item are taken out of its ChargeTotal. The parent
            ' row shows the remainder and each item gets its own row, so the lines still add up to
            ' ChargeTotal. Example: ChargeTotal 25.00 with items 3.00 and 2.00 gives a parent row
            ' of 20.00 plus 3.00 and 2.00, and 25.00 goes into the total fees.
            Dim items = fliLi.Where(Function(item) item.ReceiptItemId = rid).ToList()
            ' The parent amount starts as the full ChargeTotal and loses the breakdown sum only
            ' when the item has breakdown entries.
            Dim decChargeTotal = CDbl(rd("ChargeTotal") & "")
            If items.Any() Then
                decChargeTotal -= Convert.ToDouble(items.Sum(Function(item) item.Fees))
            End If

            ' Val returns a Double, and storing it in this Integer rounds away any fraction.
            Dim decPages As Integer
            dblReceiptTotal += decChargeTotal
            ' Pages comes from the input with FeeInputID 1. A missing input gives 0 and prints "0
            ' pages".
            decPages = Val(rd("Pages").ToString)
            dr = dt.NewRow()
            ' Only exactly 1 takes the singular, so 0 and 2 both read "pages".
            If decPages = 1 Then
                dr("Pages") = decPages & " page"
            Else
                dr("Pages") = decPages & " pages"
            End If
            dr("Fees") = Format(decChargeTotal, "Currency")
            ' Items with no document (DocID null or 0) show their description in place of an
            ' instrument name.
            If Val(rd("DocID") & "") = 0 Then
                dr("DocNumber") = ""
                dr("Instrument") = rd("Description") & ""
            Else
                dr("DocNumber") = "Doc# " & rd("DocNumber") & ""
                dr("Instrument") = rd("Instrument") & ""
            End If
            ' The real item ID is kept here, unlike breakdown rows, which get 0.
            dr("ReceiptItemID") = rd("ReceiptItemID")
            dt.Rows.Add(dr)

            ' Breakdown rows are added right after their parent row, so they print directly
            ' beneath it.
            For Each item In items
                dr = dt.NewRow
                dr("Pages") = String.Empty
                dr("DocNumber") = String.Empty
                dr("Instrument") = item.ItemName
                dr("Fees") = FormatCurrency(item.Fees)
                ' A ReceiptItemID of 0 marks a breakdown row rather than a receipt item.
                dr("ReceiptItemID") = 0
                dblReceiptTotal = dblReceiptTotal + Convert.ToDouble(item.Fees)
                dt.Rows.Add(dr)
            Next
        End While
        rd.Close()
        sql = "SELECT Sum(Amount) as Total FROM Transactions WHERE ReceiptID = " & ReceiptID _
            & " AND Void = <FALSE /> AND TransactionType = 'Refund'"
        ' Each query that uses a <FALSE /> or <TRUE /> token passes through SQLCompat before it
        ' runs. The two join queries above have no such token and are set directly.
        cm.CommandText = SQLCompat(sql)
        str = cm.ExecuteScalar & ""
        ' Sum over no matching rows returns NULL, which becomes an empty string here, so it is
        ' treated as 0.
        If str <> "" Then
            ' The non-empty text is converted implicitly to Double.
            dblTransTotal = str
        Else
            dblTransTotal = 0
        End If
        ' Only positive, non-void transactions count as received, so refunds are excluded.
        sql = "SELECT Sum(Amount) AS Total FROM Transactions" _
            & " WHERE ReceiptID = " & ReceiptID _
            & " AND Void = <FALSE /> AND Amount > 0"
        cm.CommandText = SQLCompat(sql)
        str = cm.ExecuteScalar & ""
        If str <> "" Then
            ' Same empty-to-zero handling as the refund sum above.
            dblProvisionalTotal = str
        Else
            dblProvisionalTotal = 0
        End If

        ' The "Currency" format follows the current culture, so the symbol and separators depend
        ' on the machine's regional settings.
        Me.lblTotalFees.Text = Format(dblReceiptTotal, "Currency")
        Me.lblAmountReceived.Text = Format(dblProvisionalTotal, "Currency")
        ' The refund sum is printed as a positive amount, whatever its sign.
        Me.lblChange.Text = Format(Math.Abs(dblTransTotal), "Currency")

        ' This runs on every call, including reprints and voided receipts.
        sql = "UPDATE Receipts SET Printed = <TRUE /> WHERE ReceiptID = " & ReceiptID
        cm.CommandText = SQLCompat(sql)
        ' This runs after the fee and totals queries, so it happens even when no receipt row was
        ' found.
        cm.ExecuteNonQuery()

        ' Payments are grouped by type. Refunds get a separate "Refund (type)" label, so the two
        ' groups never share a PaymentType value.
        sql = "SELECT PaymentType, Sum(Amount) AS Total" _
            & " FROM Transactions WHERE ReceiptID = " & ReceiptID _
            & " AND Void = <FALSE /> AND Amount > 0 GROUP BY PaymentType" _
            & " UNION SELECT 'Refund (' + PaymentType + ')' AS PaymentType, Sum(Amount) AS Total" _
            & " FROM Transactions WHERE ReceiptID = " & ReceiptID _
            & " AND Void = <FALSE /> AND TransactionType = 'Refund' GROUP BY PaymentType "

        cm.CommandText = SQLCompat(sql)
        ' The UNION merges the positive-payment groups and the refund groups into one result set.
        rd = cm.ExecuteReader
        While rd.Read
            dr = dt2.NewRow
            dr("PaymentType") = rd("PaymentType") & ""
            ' Totals are stored as unformatted text, and a null sum becomes an empty string.
            dr("Total") = rd("Total") & ""
            dt2.Rows.Add(dr)
        End While
        ' Starts as an empty list, so rptSubReceiptItems always receives a list object even when
        ' the option is off.
        Dim feeItems As New List(Of ReceiptFeeItemBreakdown)
        ' Without the option the breakdown list passed to the fees subreport stays empty.
        If showFeeItemDetailBuiltin Then
            feeItems = fliSvc.GetReceiptReportFeeItems(ReceiptID)
        End If

        ' Fresh subreport instances are made on each call. The DataSource is set only after the
        ' report object exists.
        Me.subFees.Report = New rptSubReceiptItems(feeItems)
        Me.subFees.Report.DataSource = dt

        Me.subPayments.Report = New rptSubReceiptPayments
        Me.subPayments.Report.DataSource = dt2
        Finally
            ' The reader may already be closed by the normal path; this catches the case where an
            ' exception left it open.
            If rd IsNot Nothing Then rd.Close()
            cm.Dispose()
            cn.Close()
            cn.Dispose()
        End Try

    End Sub

End Class
End Namespace
