Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubLegals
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
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtLot = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtBlock = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtCity = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtSubdivision = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtSec = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtTwp = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtRge = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.lblLegal = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.txtLegal = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6, Me.Label7})
        Me.GroupHeader1.Height = 0.1875!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtLot, Me.txtBlock, Me.txtCity, Me.txtSubdivision, Me.txtSec, Me.txtTwp, Me.txtRge, Me.lblLegal, Me.txtLegal})
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.CanShrink = True
        Me.Detail1.Height = 0.375!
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
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label1.Text = "Lot"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.5!
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.5!
        Me.Label2.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label2.Text = "Block"
        Me.Label2.Top = 0!
        Me.Label2.Width = 0.5!
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1!
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label3.Text = "City"
        Me.Label3.Top = 0!
        Me.Label3.Width = 1.5!
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.5!
        Me.Label4.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label4.Text = "Subdivision"
        Me.Label4.Top = 0!
        Me.Label4.Width = 2.375!
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.875!
        Me.Label5.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label5.Text = "Sec"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.625!
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.5!
        Me.Label6.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label6.Text = "Twp"
        Me.Label6.Top = 0!
        Me.Label6.Width = 0.625!
        Me.Label6.Name = "Label6"
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 6.125!
        Me.Label7.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.Label7.Text = "Rge"
        Me.Label7.Top = 0!
        Me.Label7.Width = 0.625!
        Me.Label7.Name = "Label7"
        '
        'txtLot
        '
        Me.txtLot.Height = 0.1875!
        Me.txtLot.Left = 0!
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtLot.Text = Nothing
        Me.txtLot.Top = 0!
        Me.txtLot.Width = 0.5!
        Me.txtLot.DataField = "Lot"
        '
        'txtBlock
        '
        Me.txtBlock.Height = 0.1875!
        Me.txtBlock.Left = 0.5!
        Me.txtBlock.Name = "txtBlock"
        Me.txtBlock.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtBlock.Text = Nothing
        Me.txtBlock.Top = 0!
        Me.txtBlock.Width = 0.5!
        Me.txtBlock.DataField = "Block"
        '
        'txtCity
        '
        Me.txtCity.Height = 0.1875!
        Me.txtCity.Left = 1!
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtCity.Text = Nothing
        Me.txtCity.Top = 0!
        Me.txtCity.Width = 1.5!
        Me.txtCity.DataField = "CityName"
        '
        'txtSubdivision
        '
        Me.txtSubdivision.Height = 0.1875!
        Me.txtSubdivision.Left = 2.5!
        Me.txtSubdivision.Name = "txtSubdivision"
        Me.txtSubdivision.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtSubdivision.Text = Nothing
        Me.txtSubdivision.Top = 0!
        Me.txtSubdivision.Width = 2.375!
        Me.txtSubdivision.DataField = "SubdivisionName"
        '
        'txtSec
        '
        Me.txtSec.Height = 0.1875!
        Me.txtSec.Left = 4.875!
        Me.txtSec.Name = "txtSec"
        Me.txtSec.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtSec.Text = Nothing
        Me.txtSec.Top = 0!
        Me.txtSec.Width = 0.625!
        Me.txtSec.DataField = "Sec"
        '
        'txtTwp
        '
        Me.txtTwp.Height = 0.1875!
        Me.txtTwp.Left = 5.5!
        Me.txtTwp.Name = "txtTwp"
        Me.txtTwp.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtTwp.Text = Nothing
        Me.txtTwp.Top = 0!
        Me.txtTwp.Width = 0.625!
        Me.txtTwp.DataField = "Twp"
        '
        'txtRge
        '
        Me.txtRge.Height = 0.1875!
        Me.txtRge.Left = 6.125!
        Me.txtRge.Name = "txtRge"
        Me.txtRge.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtRge.Text = Nothing
        Me.txtRge.Top = 0!
        Me.txtRge.Width = 0.625!
        Me.txtRge.DataField = "Rge"
        '
        'lblLegal
        '
        Me.lblLegal.Height = 0.1875!
        Me.lblLegal.HyperLink = Nothing
        Me.lblLegal.Left = 0!
        Me.lblLegal.Style = "ddo-char-set: 0; font-weight: bold; font-size: 8.25pt; font-family: Tahoma; "
        Me.lblLegal.Text = "Legal:"
        Me.lblLegal.Top = 0.1875!
        Me.lblLegal.Width = 0.5!
        Me.lblLegal.Name = "lblLegal"
        '
        'txtLegal
        '
        Me.txtLegal.Height = 0.1875!
        Me.txtLegal.Left = 0.5!
        Me.txtLegal.Name = "txtLegal"
        Me.txtLegal.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; "
        Me.txtLegal.Text = Nothing
        Me.txtLegal.Top = 0.1875!
        Me.txtLegal.Width = 6.875!
        Me.txtLegal.DataField = "Legal"
        Me.txtLegal.CanGrow = True
        Me.txtLegal.CanShrink = True
        '
        'rptSubLegals
        '
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.MasterReport = False
        Me.PrintWidth = 7.375!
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
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtLot As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtBlock As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtCity As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSubdivision As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtSec As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtTwp As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtRge As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents lblLegal As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtLegal As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
