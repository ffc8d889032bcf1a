Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubLegalsMetes
    Inherits GrapeCity.ActiveReports.SectionReport
    
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
	
	Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
	Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
	Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
	'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptSubLegalsMetes))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.lblLegal = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtLot = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtBlock = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtLegal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblCustom1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtCustom1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblCustom2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtCustom2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblCustom3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtCustom3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblNotes = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtNotes = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblLegal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBlock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLegal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustom1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustom2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCustom3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustom3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtLot, Me.txtBlock, Me.TextBox, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.txtLegal, Me.lblCustom1, Me.txtCustom1, Me.lblCustom2, Me.txtCustom2, Me.lblCustom3, Me.txtCustom3, Me.lblNotes, Me.txtNotes, Me.lblLegal})
        Me.Detail1.Height = 0.53125!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label, Me.Label2, Me.Label3, Me.Label4, Me.Label5, Me.Label6})
        Me.GroupHeader1.Height = 0.16725!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.CanShrink = True
        Me.GroupFooter1.Height = 0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.5!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label1.Text = "Block"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.375!
        '
        'Label
        '
        Me.Label.Height = 0.15625!
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0!
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label.Text = "Lot"
        Me.Label.Top = 0!
        Me.Label.Width = 0.375!
        '
        'Label2
        '
        Me.Label2.Height = 0.15625!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.9375!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label2.Text = "City"
        Me.Label2.Top = 0!
        Me.Label2.Width = 1.5!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 2.5!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label3.Text = "Subdivision"
        Me.Label3.Top = 0!
        Me.Label3.Width = 1.625!
        '
        'Label4
        '
        Me.Label4.Height = 0.15625!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.125!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label4.Text = "Section"
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.5625!
        '
        'Label5
        '
        Me.Label5.Height = 0.15625!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.6875!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label5.Text = "Abstract #"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.6775002!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.365!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.Label6.Text = "Survey Name"
        Me.Label6.Top = 0!
        Me.Label6.Width = 1.51!
        '
        'lblLegal
        '
        Me.lblLegal.Height = 0.15625!
        Me.lblLegal.HyperLink = Nothing
        Me.lblLegal.Left = 4.437!
        Me.lblLegal.Name = "lblLegal"
        Me.lblLegal.Style = "font-family: Tahoma; font-size: 8pt; font-weight: bold"
        Me.lblLegal.Text = "Legal:"
        Me.lblLegal.Top = 0.375!
        Me.lblLegal.Width = 0.4369998!
        '
        'txtLot
        '
        Me.txtLot.DataField = "Lot"
        Me.txtLot.Height = 0.15625!
        Me.txtLot.Left = 0!
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtLot.Text = Nothing
        Me.txtLot.Top = 0!
        Me.txtLot.Width = 0.5!
        '
        'txtBlock
        '
        Me.txtBlock.DataField = "Block"
        Me.txtBlock.Height = 0.15625!
        Me.txtBlock.Left = 0.5!
        Me.txtBlock.Name = "txtBlock"
        Me.txtBlock.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtBlock.Text = Nothing
        Me.txtBlock.Top = 0!
        Me.txtBlock.Width = 0.4375!
        '
        'TextBox
        '
        Me.TextBox.DataField = "CityName"
        Me.TextBox.Height = 0.15625!
        Me.TextBox.Left = 0.9375!
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0!
        Me.TextBox.Width = 1.5625!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "SubdivisionName"
        Me.TextBox1.Height = 0.15625!
        Me.TextBox1.Left = 2.5!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0!
        Me.TextBox1.Width = 1.625!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "Sec"
        Me.TextBox2.Height = 0.15625!
        Me.TextBox2.Left = 4.125!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0!
        Me.TextBox2.Width = 0.5625!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "AbstractNumber"
        Me.TextBox3.Height = 0.15625!
        Me.TextBox3.Left = 4.6875!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0!
        Me.TextBox3.Width = 0.5625!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "SurveyName"
        Me.TextBox4.Height = 0.15625!
        Me.TextBox4.Left = 5.365!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0!
        Me.TextBox4.Width = 1.51!
        '
        'txtLegal
        '
        Me.txtLegal.DataField = "Legal"
        Me.txtLegal.Height = 0.15625!
        Me.txtLegal.Left = 4.937!
        Me.txtLegal.Name = "txtLegal"
        Me.txtLegal.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtLegal.Text = Nothing
        Me.txtLegal.Top = 0.375!
        Me.txtLegal.Width = 2.063!
        '
        'lblCustom1
        '
        Me.lblCustom1.Height = 0.1875!
        Me.lblCustom1.HyperLink = Nothing
        Me.lblCustom1.Left = 0.0625!
        Me.lblCustom1.Name = "lblCustom1"
        Me.lblCustom1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCustom1.Text = "Custom1:"
        Me.lblCustom1.Top = 0.1875!
        Me.lblCustom1.Width = 0.8125!
        '
        'txtCustom1
        '
        Me.txtCustom1.CanShrink = True
        Me.txtCustom1.DataField = "Custom1"
        Me.txtCustom1.Height = 0.188!
        Me.txtCustom1.Left = 1.0!
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCustom1.Text = Nothing
        Me.txtCustom1.Top = 0.1875!
        Me.txtCustom1.Width = 1.375!
        '
        'lblCustom2
        '
        Me.lblCustom2.Height = 0.1875!
        Me.lblCustom2.HyperLink = Nothing
        Me.lblCustom2.Left = 2.4375!
        Me.lblCustom2.Name = "lblCustom2"
        Me.lblCustom2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCustom2.Text = "Custom2:"
        Me.lblCustom2.Top = 0.1875!
        Me.lblCustom2.Width = 0.8125!
        '
        'txtCustom2
        '
        Me.txtCustom2.CanShrink = True
        Me.txtCustom2.DataField = "Custom2"
        Me.txtCustom2.Height = 0.156!
        Me.txtCustom2.Left = 3.3125!
        Me.txtCustom2.Name = "txtCustom2"
        Me.txtCustom2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCustom2.Text = Nothing
        Me.txtCustom2.Top = 0.1875!
        Me.txtCustom2.Width = 1.375!
        '
        'lblCustom3
        '
        Me.lblCustom3.Height = 0.1875!
        Me.lblCustom3.HyperLink = Nothing
        Me.lblCustom3.Left = 4.75!
        Me.lblCustom3.Name = "lblCustom3"
        Me.lblCustom3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblCustom3.Text = "Custom3:"
        Me.lblCustom3.Top = 0.1875!
        Me.lblCustom3.Width = 0.6875!
        '
        'txtCustom3
        '
        Me.txtCustom3.CanShrink = True
        Me.txtCustom3.DataField = "Custom3"
        Me.txtCustom3.Height = 0.1875!
        Me.txtCustom3.Left = 5.5!
        Me.txtCustom3.Name = "txtCustom3"
        Me.txtCustom3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtCustom3.Text = Nothing
        Me.txtCustom3.Top = 0.1875!
        Me.txtCustom3.Width = 1.375!
        '
        'lblNotes
        '
        Me.lblNotes.Height = 0.156!
        Me.lblNotes.HyperLink = Nothing
        Me.lblNotes.Left = 0.0625!
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblNotes.Text = "Notes:"
        Me.lblNotes.Top = 0.375!
        Me.lblNotes.Width = 0.625!
        '
        'txtNotes
        '
        Me.txtNotes.DataField = "Notes"
        Me.txtNotes.Height = 0.156!
        Me.txtNotes.Left = 0.75!
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtNotes.Text = Nothing
        Me.txtNotes.Top = 0.375!
        Me.txtNotes.Width = 3.563!
        '
        'rptSubLegalsMetes
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.0!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma"& _ 
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic"& _ 
                    "", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblLegal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBlock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLegal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustom1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustom1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustom2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustom2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCustom3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustom3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
	Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
	Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
	Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents lblLegal As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents txtLot As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents txtBlock As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents TextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents txtLegal As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents lblCustom1 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents txtCustom1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents lblCustom2 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents txtCustom2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents lblCustom3 As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents txtCustom3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents lblNotes As GrapeCity.ActiveReports.SectionReportModel.Label
	Private WithEvents txtNotes As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
