Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubReceiptPayments
    Inherits GrapeCity.ActiveReports.SectionReport

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Report Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.txtPaymentType = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPaymentType, Me.txtTotal})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.CanShrink = True
        Me.Detail1.Height = 0.1875!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtPaymentType
        '
        Me.txtPaymentType.Height = 0.1875!
        Me.txtPaymentType.Left = 0!
        Me.txtPaymentType.Name = "txtPaymentType"
        Me.txtPaymentType.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtPaymentType.Text = Nothing
        Me.txtPaymentType.Top = 0!
        Me.txtPaymentType.Width = 4.5!
        Me.txtPaymentType.DataField = "PaymentType"
        '
        'txtTotal
        '
        Me.txtTotal.Height = 0.1875!
        Me.txtTotal.Left = 4.5!
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtTotal.Text = Nothing
        Me.txtTotal.Top = 0!
        Me.txtTotal.Width = 2.25!
        Me.txtTotal.DataField = "Total"
        Me.txtTotal.OutputFormat = "$#,##0.00"
        '
        'rptSubReceiptPayments
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.MasterReport = False
        Me.PrintWidth = 7.4375!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ", "Normal"))
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents txtPaymentType As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
