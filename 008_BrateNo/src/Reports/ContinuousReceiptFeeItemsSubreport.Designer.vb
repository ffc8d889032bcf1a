Namespace BrateNo.Reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContinuousReceiptFeeItemsSubreport
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabelAmount = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabelFeeItem = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabelAmount, Me.XrLabelFeeItem})
        Me.Detail.HeightF = 20.0!
        Me.Detail.MultiColumn.Mode = DevExpress.XtraReports.UI.MultiColumnMode.UseColumnWidth
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabelAmount
        '
        Me.XrLabelAmount.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelAmount.LocationFloat = New DevExpress.Utils.PointFloat(165.0!, 0.0!)
        Me.XrLabelAmount.Name = "XrLabelAmount"
        Me.XrLabelAmount.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabelAmount.SizeF = New System.Drawing.SizeF(76.87493!, 20.0!)
        Me.XrLabelAmount.StylePriority.UseFont = False
        Me.XrLabelAmount.StylePriority.UseTextAlignment = False
        Me.XrLabelAmount.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabelFeeItem
        '
        Me.XrLabelFeeItem.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.XrLabelFeeItem.LocationFloat = New DevExpress.Utils.PointFloat(23.95833!, 0.0!)
        Me.XrLabelFeeItem.Name = "XrLabelFeeItem"
        Me.XrLabelFeeItem.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabelFeeItem.SizeF = New System.Drawing.SizeF(142.0!, 20.0!)
        Me.XrLabelFeeItem.StylePriority.UseFont = False
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 0.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 0.5416711!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ContinuousReceiptFeeItemsSubreport
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin})
        Me.Margins = New System.Drawing.Printing.Margins(0, 1, 0, 1)
        Me.PageWidth = 245
        Me.PaperKind = System.Drawing.Printing.PaperKind.Custom
        Me.Version = "15.1"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents XrLabelFeeItem As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabelAmount As DevExpress.XtraReports.UI.XRLabel
End Class
End Namespace
