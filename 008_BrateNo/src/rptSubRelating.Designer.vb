Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubRelating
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
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtToFrom = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtDocNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtInstrument = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtBook = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.Label3, Me.Label4, Me.Label5})
        Me.GroupHeader1.Height = 0.1875!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtToFrom, Me.txtDocNumber, Me.txtInstrument, Me.txtBook, Me.txtPage1})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.CanShrink = True
        Me.Detail1.Height = 0.1875!
        Me.Detail1.Name = "Detail1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.4375!
        Me.Label2.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label2.Text = "Document #"
        Me.Label2.Top = 0!
        Me.Label2.Width = 1!
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.4375!
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label3.Text = "Instrument"
        Me.Label3.Top = 0!
        Me.Label3.Width = 1.5625!
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3!
        Me.Label4.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label4.Text = "Book"
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.5!
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 3.5!
        Me.Label5.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label5.Text = "Page"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.5!
        Me.Label5.Name = "Label5"
        '
        'txtToFrom
        '
        Me.txtToFrom.Height = 0.1875!
        Me.txtToFrom.Left = 0!
        Me.txtToFrom.Name = "txtToFrom"
        Me.txtToFrom.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtToFrom.Text = Nothing
        Me.txtToFrom.Top = 0!
        Me.txtToFrom.Width = 0.4375!
        Me.txtToFrom.DataField = "ToFrom"
        '
        'txtDocNumber
        '
        Me.txtDocNumber.Height = 0.1875!
        Me.txtDocNumber.Left = 0.4375!
        Me.txtDocNumber.Name = "txtDocNumber"
        Me.txtDocNumber.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtDocNumber.Text = Nothing
        Me.txtDocNumber.Top = 0!
        Me.txtDocNumber.Width = 1!
        Me.txtDocNumber.DataField = "DocNumber"
        '
        'txtInstrument
        '
        Me.txtInstrument.Height = 0.1875!
        Me.txtInstrument.Left = 1.4375!
        Me.txtInstrument.Name = "txtInstrument"
        Me.txtInstrument.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtInstrument.Text = Nothing
        Me.txtInstrument.Top = 0!
        Me.txtInstrument.Width = 1.5625!
        Me.txtInstrument.DataField = "Instrument"
        '
        'txtBook
        '
        Me.txtBook.Height = 0.1875!
        Me.txtBook.Left = 3!
        Me.txtBook.Name = "txtBook"
        Me.txtBook.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtBook.Text = Nothing
        Me.txtBook.Top = 0!
        Me.txtBook.Width = 0.5!
        Me.txtBook.DataField = "Book"
        '
        'txtPage1
        '
        Me.txtPage1.Height = 0.1875!
        Me.txtPage1.Left = 3.5!
        Me.txtPage1.Name = "txtPage1"
        Me.txtPage1.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtPage1.Text = Nothing
        Me.txtPage1.Top = 0!
        Me.txtPage1.Width = 0.5!
        Me.txtPage1.DataField = "Page"
        '
        'rptSubRelating
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.MasterReport = False
        Me.PrintWidth = 4!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ", "Normal"))
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtToFrom As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtDocNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtInstrument As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtBook As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
