Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PT55Certification
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PT55Certification))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label3, Me.Label2})
        Me.PageHeader1.Height = 1.49225!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.30225!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Times New Roman; font-size: 20.25pt; font-weight: bold; text-align: c"& _
    "enter"
        Me.Label1.Text = "SDCL 7-9-10"
        Me.Label1.Top = 0.304!
        Me.Label1.Width = 7.5!
        '
        'Label3
        '
        Me.Label3.Height = 0.30225!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.0!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Times New Roman; font-size: 20.25pt; font-weight: bold; text-align: c"& _
    "enter"
        Me.Label3.Text = "REAL ESTATE TRANSFERS CERTIFICATION"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 7.5!
        '
        'Label2
        '
        Me.Label2.Height = 0.30225!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.666!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Times New Roman; font-size: 14.25pt; font-weight: normal; text-align:"& _
    " left"
        Me.Label2.Text = "I hereby certify that the enclosed Real Estate Transfers, sequence number (s) "
        Me.Label2.Top = 1.19!
        Me.Label2.Width = 6.834001!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label7, Me.Label8, Me.Label9, Me.TextBox4, Me.TextBox1, Me.TextBox3, Me.TextBox5, Me.TextBox6})
        Me.Detail1.Height = 2.15925!
        Me.Detail1.Name = "Detail1"
        '
        'Label7
        '
        Me.Label7.Height = 0.25025!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.666!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Times New Roman; font-size: 14.25pt; font-weight: normal; text-align:"& _
    " left"
        Me.Label7.Text = "Register of Deeds:"
        Me.Label7.Top = 1.409!
        Me.Label7.Width = 1.606!
        '
        'Label8
        '
        Me.Label8.Height = 0.25025!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.666!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Times New Roman; font-size: 14.25pt; font-weight: normal; text-align:"& _
    " left"
        Me.Label8.Text = "County:"
        Me.Label8.Top = 1.659!
        Me.Label8.Width = 1.606!
        '
        'Label9
        '
        Me.Label9.Height = 0.25025!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.666!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-family: Times New Roman; font-size: 14.25pt; font-weight: normal; text-align:"& _
    " left"
        Me.Label9.Text = "Date:"
        Me.Label9.Top = 1.909!
        Me.Label9.Width = 1.606!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "SequenceLine"
        Me.TextBox4.Height = 0.2499167!
        Me.TextBox4.Left = 0.666!
        Me.TextBox4.LineSpacing = 15.0!
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Times New Roman; font-size: 14.25pt; text-align: left; text-decoratio"& _
    "n: none"
        Me.TextBox4.Text = "120 to 122 are the transfers filed in the Register of Deeds Office"
        Me.TextBox4.Top = 0.365!
        Me.TextBox4.Width = 6.834001!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "DateLine"
        Me.TextBox1.Height = 0.2499167!
        Me.TextBox1.Left = 0.666!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Times New Roman; font-size: 14.25pt; text-align: left; text-decoratio"& _
    "n: none"
        Me.TextBox1.Text = "for the month of January 2013"
        Me.TextBox1.Top = 0.6770001!
        Me.TextBox1.Width = 6.834001!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Clerk"
        Me.TextBox3.Height = 0.2499167!
        Me.TextBox3.Left = 2.272!
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Times New Roman; font-size: 14.25pt; text-align: left; text-decoratio"& _
    "n: none"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 1.409!
        Me.TextBox3.Width = 2.45!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "County"
        Me.TextBox5.Height = 0.2499167!
        Me.TextBox5.Left = 2.272!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Times New Roman; font-size: 14.25pt; text-align: left; text-decoratio"& _
    "n: none"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 1.659!
        Me.TextBox5.Width = 2.45!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "CertificationDate"
        Me.TextBox6.Height = 0.2499167!
        Me.TextBox6.Left = 2.272!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Times New Roman; font-size: 14.25pt; text-align: left; text-decoratio"& _
    "n: none"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 1.909!
        Me.TextBox6.Width = 2.45!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Visible = False
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.Visible = False
        '
        'PT55Certification
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.48925!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-" & _
            "size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" & _
            "ic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
