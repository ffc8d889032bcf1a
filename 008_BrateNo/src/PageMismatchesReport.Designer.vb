Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PageMismatchesReport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PageMismatchesReport))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.CountyLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CurrentDateLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TitileDividerLine = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.DocumentNumberHeaderLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TitleLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.DateRecordedHeaderLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CriteriaTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentNumberHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateRecordedHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.CountyLabel, Me.CurrentDateLabel, Me.TitileDividerLine, Me.DocumentNumberHeaderLabel, Me.TitleLabel, Me.DateRecordedHeaderLabel, Me.Label2, Me.Label4, Me.Label1, Me.CriteriaTextBox, Me.Line1})
        Me.PageHeader1.Height = 0.8728055!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'CountyLabel
        '
        Me.CountyLabel.Height = 0.1875!
        Me.CountyLabel.HyperLink = Nothing
        Me.CountyLabel.Left = 4.812!
        Me.CountyLabel.Name = "CountyLabel"
        Me.CountyLabel.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; ddo" &
    "-char-set: 0"
        Me.CountyLabel.Text = "County"
        Me.CountyLabel.Top = 0.116!
        Me.CountyLabel.Width = 2.5625!
        '
        'CurrentDateLabel
        '
        Me.CurrentDateLabel.Height = 0.1875!
        Me.CurrentDateLabel.HyperLink = Nothing
        Me.CurrentDateLabel.Left = 4.812499!
        Me.CurrentDateLabel.Name = "CurrentDateLabel"
        Me.CurrentDateLabel.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.CurrentDateLabel.Text = "Current Date"
        Me.CurrentDateLabel.Top = 0.3035!
        Me.CurrentDateLabel.Width = 2.5625!
        '
        'TitileDividerLine
        '
        Me.TitileDividerLine.Height = 0.0!
        Me.TitileDividerLine.Left = 0.0!
        Me.TitileDividerLine.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TitileDividerLine.LineWeight = 4.0!
        Me.TitileDividerLine.Name = "TitileDividerLine"
        Me.TitileDividerLine.Top = 0.527!
        Me.TitileDividerLine.Width = 7.375!
        Me.TitileDividerLine.X1 = 0.0!
        Me.TitileDividerLine.X2 = 7.375!
        Me.TitileDividerLine.Y1 = 0.527!
        Me.TitileDividerLine.Y2 = 0.527!
        '
        'DocumentNumberHeaderLabel
        '
        Me.DocumentNumberHeaderLabel.Height = 0.15625!
        Me.DocumentNumberHeaderLabel.HyperLink = Nothing
        Me.DocumentNumberHeaderLabel.Left = 0.0!
        Me.DocumentNumberHeaderLabel.Name = "DocumentNumberHeaderLabel"
        Me.DocumentNumberHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.DocumentNumberHeaderLabel.Text = "Document #"
        Me.DocumentNumberHeaderLabel.Top = 0.692!
        Me.DocumentNumberHeaderLabel.Width = 0.9160001!
        '
        'TitleLabel
        '
        Me.TitleLabel.Height = 0.25!
        Me.TitleLabel.HyperLink = Nothing
        Me.TitleLabel.Left = 0.0!
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.TitleLabel.Text = "Page Mismatches"
        Me.TitleLabel.Top = 0.04050003!
        Me.TitleLabel.Width = 4.3125!
        '
        'DateRecordedHeaderLabel
        '
        Me.DateRecordedHeaderLabel.Height = 0.15625!
        Me.DateRecordedHeaderLabel.HyperLink = Nothing
        Me.DateRecordedHeaderLabel.Left = 1.0!
        Me.DateRecordedHeaderLabel.Name = "DateRecordedHeaderLabel"
        Me.DateRecordedHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.DateRecordedHeaderLabel.Text = "Date Recorded"
        Me.DateRecordedHeaderLabel.Top = 0.6910001!
        Me.DateRecordedHeaderLabel.Width = 1.375!
        '
        'Label2
        '
        Me.Label2.Height = 0.1549999!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.426!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Instrument Type"
        Me.Label2.Top = 0.6910001!
        Me.Label2.Width = 1.886!
        '
        'Label4
        '
        Me.Label4.Height = 0.29!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.365!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Indexed Pages"
        Me.Label4.Top = 0.5560001!
        Me.Label4.Width = 0.75!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.8560001!
        Me.Line1.Width = 7.375!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.375!
        Me.Line1.Y1 = 0.8560001!
        Me.Line1.Y2 = 0.8560001!
        '
        'Label1
        '
        Me.Label1.Height = 0.3000001!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 5.167!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Recorded Images"
        Me.Label1.Top = 0.5560001!
        Me.Label1.Width = 0.75!
        '
        'CriteriaTextBox
        '
        Me.CriteriaTextBox.Height = 0.2!
        Me.CriteriaTextBox.Left = 0.0!
        Me.CriteriaTextBox.Name = "CriteriaTextBox"
        Me.CriteriaTextBox.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 1"
        Me.CriteriaTextBox.Text = "Criteria"
        Me.CriteriaTextBox.Top = 0.291!
        Me.CriteriaTextBox.Width = 4.542!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label5, Me.TextBox1, Me.TextBox2, Me.Label8, Me.Label3})
        Me.Detail1.Height = 0.2195833!
        Me.Detail1.Name = "Detail1"
        '
        'Label5
        '
        Me.Label5.DataField = "DocNumber"
        Me.Label5.Height = 0.15625!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.0!
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.Label5.Text = "DocNumber"
        Me.Label5.Top = 0.03!
        Me.Label5.Width = 0.9160001!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "RecordDateTime"
        Me.TextBox1.Height = 0.156!
        Me.TextBox1.Left = 1.0!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox1.Text = "RecordDateTime"
        Me.TextBox1.Top = 0.03!
        Me.TextBox1.Width = 1.375!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "InstrumentName"
        Me.TextBox2.Height = 0.156!
        Me.TextBox2.Left = 2.426!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox2.Text = "InstrumentName"
        Me.TextBox2.Top = 0.03!
        Me.TextBox2.Width = 1.886!
        '
        'Label8
        '
        Me.Label8.DataField = "Pages"
        Me.Label8.Height = 0.15625!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 4.365!
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.Label8.Text = "Pages"
        Me.Label8.Top = 0.03!
        Me.Label8.Width = 0.75!
        '
        'Label3
        '
        Me.Label3.DataField = "ImagesCount"
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 5.167!
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.Label3.Text = "ImagesCount"
        Me.Label3.Top = 0.03!
        Me.Label3.Width = 0.75!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter1.Height = 0.4375!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.HyperLink = Nothing
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0.0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0.0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.125!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPage.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.125!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.5!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.4375!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.1875!
        Me.txtPageOf.Left = 5.0625!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 2.375!
        '
        'PageMismatchesReport
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-s" &
            "ize: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentNumberHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateRecordedHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents CountyLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents CurrentDateLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TitileDividerLine As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents DocumentNumberHeaderLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TitleLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents DateRecordedHeaderLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents CriteriaTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
