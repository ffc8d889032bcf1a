Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubReceiptItems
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
        Me.txtDocNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtInstrument = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPages = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtFees = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtBreakdown = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtDocNumber, Me.txtInstrument, Me.txtPages, Me.txtFees, Me.txtBreakdown})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.CanShrink = True
        Me.Detail1.Height = 0.375!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtDocNumber
        '
        Me.txtDocNumber.Height = 0.1875!
        Me.txtDocNumber.Left = 0!
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDocNumber.Text = Nothing
        Me.txtDocNumber.Top = 0!
        Me.txtDocNumber.Width = 1.5!
        Me.txtDocNumber.DataField = "DocNumber"
        '
        'txtInstrument
        '
        Me.txtInstrument.Height = 0.1875!
        Me.txtInstrument.Left = 1.5!
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtInstrument.Text = Nothing
        Me.txtInstrument.Top = 0!
        Me.txtInstrument.Width = 3!
        Me.txtInstrument.DataField = "Instrument"
        '
        'txtPages
        '
        Me.txtPages.Height = 0.1875!
        Me.txtPages.Left = 4.5!
        Me.txtPages.Name = "txtPages"
        Me.txtPages.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtPages.Text = Nothing
        Me.txtPages.Top = 0!
        Me.txtPages.Width = 1!
        Me.txtPages.DataField = "Pages"
        '
        'txtFees
        '
        Me.txtFees.Height = 0.1875!
        Me.txtFees.Left = 5.5!
        Me.txtFees.Name = "txtFees"
        Me.txtFees.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtFees.Text = Nothing
        Me.txtFees.Top = 0!
        Me.txtFees.Width = 1.25!
        Me.txtFees.DataField = "Fees"
        '
        'txtBreakdown
        '
        Me.txtBreakdown.Height = 0.1875!
        Me.txtBreakdown.Left = 1.5!
        Me.txtBreakdown.Name = "txtBreakdown"
        Me.txtBreakdown.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtBreakdown.Text = Nothing
        Me.txtBreakdown.Top = 0.1875!
        Me.txtBreakdown.Width = 5.25!
        Me.txtBreakdown.CanGrow = True
        Me.txtBreakdown.CanShrink = True
        '
        'rptSubReceiptItems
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
    Private WithEvents txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtInstrument As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPages As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtFees As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtBreakdown As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
