Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptMyReceipt
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.lblCounty = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblOffice = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCountySeat = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblReceiptNumber = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDateTime = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblCustomer = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblUser = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblDrawer = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblReprint = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelDocNumber = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelPages = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelInstrument = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelFees = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelTotalFeesCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblTotalFees = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelAmountReceivedCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblAmountReceived = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelChangeCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.lblChange = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lblCounty, Me.lblOffice, Me.lblCountySeat, Me.lblReceiptNumber, Me.lblDateTime, Me.lblCustomer, Me.lblUser, Me.lblDrawer, Me.lblReprint})
        Me.ReportHeader.HeightF = 140.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'lblCounty
        '
        Me.lblCounty.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblCounty.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.lblCounty.Name = "lblCounty"
        Me.lblCounty.SizeF = New System.Drawing.SizeF(280.0!, 16.0!)
        Me.lblCounty.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'lblOffice
        '
        Me.lblOffice.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblOffice.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 16.0!)
        Me.lblOffice.Name = "lblOffice"
        Me.lblOffice.SizeF = New System.Drawing.SizeF(280.0!, 16.0!)
        Me.lblOffice.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'lblCountySeat
        '
        Me.lblCountySeat.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblCountySeat.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 32.0!)
        Me.lblCountySeat.Name = "lblCountySeat"
        Me.lblCountySeat.SizeF = New System.Drawing.SizeF(280.0!, 16.0!)
        Me.lblCountySeat.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'lblReceiptNumber
        '
        Me.lblReceiptNumber.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblReceiptNumber.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 56.0!)
        Me.lblReceiptNumber.Name = "lblReceiptNumber"
        Me.lblReceiptNumber.SizeF = New System.Drawing.SizeF(280.0!, 16.0!)
        Me.lblReceiptNumber.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblDateTime
        '
        Me.lblDateTime.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblDateTime.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 72.0!)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.SizeF = New System.Drawing.SizeF(280.0!, 16.0!)
        Me.lblDateTime.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblCustomer
        '
        Me.lblCustomer.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblCustomer.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 88.0!)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.SizeF = New System.Drawing.SizeF(280.0!, 16.0!)
        Me.lblCustomer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblUser
        '
        Me.lblUser.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblUser.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 104.0!)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.SizeF = New System.Drawing.SizeF(140.0!, 16.0!)
        Me.lblUser.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblDrawer
        '
        Me.lblDrawer.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblDrawer.LocationFloat = New DevExpress.Utils.PointFloat(140.0!, 104.0!)
        Me.lblDrawer.Name = "lblDrawer"
        Me.lblDrawer.SizeF = New System.Drawing.SizeF(140.0!, 16.0!)
        Me.lblDrawer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lblReprint
        '
        Me.lblReprint.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblReprint.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 120.0!)
        Me.lblReprint.Name = "lblReprint"
        Me.lblReprint.SizeF = New System.Drawing.SizeF(280.0!, 16.0!)
        Me.lblReprint.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabelDocNumber, Me.XrLabelPages, Me.XrLabelInstrument, Me.XrLabelFees})
        Me.Detail.HeightF = 34.0!
        Me.Detail.Name = "Detail"
        '
        'XrLabelDocNumber
        '
        Me.XrLabelDocNumber.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelDocNumber.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLabelDocNumber.Name = "XrLabelDocNumber"
        Me.XrLabelDocNumber.SizeF = New System.Drawing.SizeF(140.0!, 16.0!)
        Me.XrLabelDocNumber.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabelPages
        '
        Me.XrLabelPages.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelPages.LocationFloat = New DevExpress.Utils.PointFloat(140.0!, 0.0!)
        Me.XrLabelPages.Name = "XrLabelPages"
        Me.XrLabelPages.SizeF = New System.Drawing.SizeF(140.0!, 16.0!)
        Me.XrLabelPages.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabelInstrument
        '
        Me.XrLabelInstrument.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelInstrument.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 16.0!)
        Me.XrLabelInstrument.Name = "XrLabelInstrument"
        Me.XrLabelInstrument.SizeF = New System.Drawing.SizeF(200.0!, 16.0!)
        Me.XrLabelInstrument.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabelFees
        '
        Me.XrLabelFees.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelFees.LocationFloat = New DevExpress.Utils.PointFloat(200.0!, 16.0!)
        Me.XrLabelFees.Name = "XrLabelFees"
        Me.XrLabelFees.SizeF = New System.Drawing.SizeF(80.0!, 16.0!)
        Me.XrLabelFees.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabelTotalFeesCaption, Me.lblTotalFees, Me.XrLabelAmountReceivedCaption, Me.lblAmountReceived, Me.XrLabelChangeCaption, Me.lblChange})
        Me.ReportFooter.HeightF = 60.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrLabelTotalFeesCaption
        '
        Me.XrLabelTotalFeesCaption.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelTotalFeesCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 8.0!)
        Me.XrLabelTotalFeesCaption.Name = "XrLabelTotalFeesCaption"
        Me.XrLabelTotalFeesCaption.SizeF = New System.Drawing.SizeF(180.0!, 16.0!)
        Me.XrLabelTotalFeesCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrLabelTotalFeesCaption.Text = "Total Fees:"
        '
        'lblTotalFees
        '
        Me.lblTotalFees.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblTotalFees.LocationFloat = New DevExpress.Utils.PointFloat(180.0!, 8.0!)
        Me.lblTotalFees.Name = "lblTotalFees"
        Me.lblTotalFees.SizeF = New System.Drawing.SizeF(100.0!, 16.0!)
        Me.lblTotalFees.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabelAmountReceivedCaption
        '
        Me.XrLabelAmountReceivedCaption.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelAmountReceivedCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 24.0!)
        Me.XrLabelAmountReceivedCaption.Name = "XrLabelAmountReceivedCaption"
        Me.XrLabelAmountReceivedCaption.SizeF = New System.Drawing.SizeF(180.0!, 16.0!)
        Me.XrLabelAmountReceivedCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrLabelAmountReceivedCaption.Text = "Amount Received:"
        '
        'lblAmountReceived
        '
        Me.lblAmountReceived.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblAmountReceived.LocationFloat = New DevExpress.Utils.PointFloat(180.0!, 24.0!)
        Me.lblAmountReceived.Name = "lblAmountReceived"
        Me.lblAmountReceived.SizeF = New System.Drawing.SizeF(100.0!, 16.0!)
        Me.lblAmountReceived.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabelChangeCaption
        '
        Me.XrLabelChangeCaption.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelChangeCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 40.0!)
        Me.XrLabelChangeCaption.Name = "XrLabelChangeCaption"
        Me.XrLabelChangeCaption.SizeF = New System.Drawing.SizeF(180.0!, 16.0!)
        Me.XrLabelChangeCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrLabelChangeCaption.Text = "Change:"
        '
        'lblChange
        '
        Me.lblChange.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.lblChange.LocationFloat = New DevExpress.Utils.PointFloat(180.0!, 40.0!)
        Me.lblChange.Name = "lblChange"
        Me.lblChange.SizeF = New System.Drawing.SizeF(100.0!, 16.0!)
        Me.lblChange.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'rptMyReceipt
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.ReportHeader, Me.Detail, Me.ReportFooter})
        Me.Margins = New System.Drawing.Printing.Margins(10, 10, 10, 10)
        Me.PageWidth = 300
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents lblCounty As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblOffice As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCountySeat As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblReceiptNumber As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDateTime As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblCustomer As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblUser As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblDrawer As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblReprint As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelDocNumber As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelPages As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelInstrument As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelFees As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelTotalFeesCaption As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTotalFees As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelAmountReceivedCaption As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblAmountReceived As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelChangeCaption As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblChange As DevExpress.XtraReports.UI.XRLabel
End Class
End Namespace
