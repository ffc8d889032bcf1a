Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptExportSubGroupNewModified
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
    'NOTE: The following procedure is required by the Active Reports Designer
    'It can be modified using the Active Reports Designer Monitor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptExportSubGroupNewModified))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.VolumeReportTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtExportTime = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.VolumeReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.BookReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.VolumeReportTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExportTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VolumeReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.25!
        Me.PageHeader1.Name = "PageHeader1"
        Me.PageHeader1.Visible = False
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.011!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.197!
        Me.Line.Width = 6.938!
        Me.Line.X1 = 0.011!
        Me.Line.X2 = 6.949!
        Me.Line.Y1 = 0.197!
        Me.Line.Y2 = 0.197!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.VolumeReportTextBox, Me.txtExportTime, Me.TextBox1, Me.PageTextBox, Me.TextBox2, Me.TextBox3, Me.TextBox4})
        Me.Detail1.Height = 0.2395833!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'VolumeReportTextBox
        '
        Me.VolumeReportTextBox.CanGrow = False
        Me.VolumeReportTextBox.DataField = "Volume"
        Me.VolumeReportTextBox.Height = 0.1875!
        Me.VolumeReportTextBox.Left = 0.8735!
        Me.VolumeReportTextBox.MultiLine = False
        Me.VolumeReportTextBox.Name = "VolumeReportTextBox"
        Me.VolumeReportTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.VolumeReportTextBox.Text = Nothing
        Me.VolumeReportTextBox.Top = 0.02!
        Me.VolumeReportTextBox.Width = 0.885!
        '
        'txtExportTime
        '
        Me.txtExportTime.DataField = "DocumentNumber"
        Me.txtExportTime.Height = 0.1875!
        Me.txtExportTime.Left = 0.062!
        Me.txtExportTime.MultiLine = False
        Me.txtExportTime.Name = "txtExportTime"
        Me.txtExportTime.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtExportTime.Text = Nothing
        Me.txtExportTime.Top = 0.02!
        Me.txtExportTime.Width = 0.7605!
        '
        'TextBox1
        '
        Me.TextBox1.CanGrow = False
        Me.TextBox1.DataField = "Book"
        Me.TextBox1.Height = 0.1875!
        Me.TextBox1.Left = 1.8115!
        Me.TextBox1.MultiLine = False
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.02!
        Me.TextBox1.Width = 0.885!
        '
        'PageTextBox
        '
        Me.PageTextBox.CanGrow = False
        Me.PageTextBox.DataField = "Page"
        Me.PageTextBox.Height = 0.1875!
        Me.PageTextBox.Left = 2.7485!
        Me.PageTextBox.MultiLine = False
        Me.PageTextBox.Name = "PageTextBox"
        Me.PageTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.PageTextBox.Text = Nothing
        Me.PageTextBox.Top = 0.02!
        Me.PageTextBox.Width = 0.7810001!
        '
        'TextBox2
        '
        Me.TextBox2.CanGrow = False
        Me.TextBox2.DataField = "InstrumentType"
        Me.TextBox2.Height = 0.1875!
        Me.TextBox2.Left = 3.5835!
        Me.TextBox2.MultiLine = False
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: left; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.02!
        Me.TextBox2.Width = 1.967!
        '
        'TextBox3
        '
        Me.TextBox3.DataField = "Pages"
        Me.TextBox3.Height = 0.1875!
        Me.TextBox3.Left = 5.6105!
        Me.TextBox3.MultiLine = False
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.02!
        Me.TextBox3.Width = 0.645!
        '
        'TextBox4
        '
        Me.TextBox4.DataField = "ImagesExportedCount"
        Me.TextBox4.Height = 0.1875!
        Me.TextBox4.Left = 6.3025!
        Me.TextBox4.MultiLine = False
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.02!
        Me.TextBox4.Width = 0.6449995!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.15625!
        Me.PageFooter1.Name = "PageFooter1"
        Me.PageFooter1.Visible = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.VolumeReportLabel, Me.Label7, Me.BookReportLabel, Me.PageReportLabel, Me.Label1, Me.Label3, Me.Label4, Me.Line1, Me.Label5, Me.Line})
        Me.GroupHeader1.DataField = "ExportDocumentType"
        Me.GroupHeader1.Height = 0.5948611!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line2, Me.Label6, Me.TextBox5, Me.TextBox6, Me.TextBox7, Me.Label8})
        Me.GroupFooter1.Height = 0.4376667!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Line2
        '
        Me.Line2.Height = 0.0!
        Me.Line2.Left = 0.0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.0!
        Me.Line2.Width = 6.9375!
        Me.Line2.X1 = 0.0!
        Me.Line2.X2 = 6.9375!
        Me.Line2.Y1 = 0.0!
        Me.Line2.Y2 = 0.0!
        '
        'VolumeReportLabel
        '
        Me.VolumeReportLabel.Height = 0.1875!
        Me.VolumeReportLabel.HyperLink = Nothing
        Me.VolumeReportLabel.Left = 0.874!
        Me.VolumeReportLabel.Name = "VolumeReportLabel"
        Me.VolumeReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.VolumeReportLabel.Text = "Volume"
        Me.VolumeReportLabel.Top = 0.38!
        Me.VolumeReportLabel.Width = 0.885!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Document #"
        Me.Label7.Top = 0.38!
        Me.Label7.Width = 0.823!
        '
        'BookReportLabel
        '
        Me.BookReportLabel.Height = 0.1875!
        Me.BookReportLabel.HyperLink = Nothing
        Me.BookReportLabel.Left = 1.812!
        Me.BookReportLabel.Name = "BookReportLabel"
        Me.BookReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BookReportLabel.Text = "Book"
        Me.BookReportLabel.Top = 0.38!
        Me.BookReportLabel.Width = 0.885!
        '
        'PageReportLabel
        '
        Me.PageReportLabel.Height = 0.1875!
        Me.PageReportLabel.HyperLink = Nothing
        Me.PageReportLabel.Left = 2.749001!
        Me.PageReportLabel.Name = "PageReportLabel"
        Me.PageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PageReportLabel.Text = "Page"
        Me.PageReportLabel.Top = 0.38!
        Me.PageReportLabel.Width = 0.781!
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.583501!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Instrument"
        Me.Label1.Top = 0.38!
        Me.Label1.Width = 1.9675!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 5.611001!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label3.Text = "Pages"
        Me.Label3.Top = 0.38!
        Me.Label3.Width = 0.645!
        '
        'Label4
        '
        Me.Label4.Height = 0.3!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 6.303!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label4.Text = "Exported Images"
        Me.Label4.Top = 0.24!
        Me.Label4.Width = 0.6339998!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.5574999!
        Me.Line1.Width = 6.9375!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 6.9375!
        Me.Line1.Y1 = 0.5574999!
        Me.Line1.Y2 = 0.5574999!
        '
        'Label5
        '
        Me.Label5.DataField = "ExportDocumentTypeText"
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 0.0!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 10pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = ""
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 2.812!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 4.906!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label6.Text = "Totals:"
        Me.Label6.Top = 0.053!
        Me.Label6.Width = 0.645!
        '
        'TextBox5
        '
        Me.TextBox5.DataField = "Pages"
        Me.TextBox5.Height = 0.1875!
        Me.TextBox5.Left = 5.611!
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox5.SummaryGroup = "GroupHeader1"
        Me.TextBox5.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBox5.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.053!
        Me.TextBox5.Width = 0.645!
        '
        'TextBox6
        '
        Me.TextBox6.DataField = "ImagesExportedCount"
        Me.TextBox6.Height = 0.1875!
        Me.TextBox6.Left = 6.303!
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox6.SummaryGroup = "GroupHeader1"
        Me.TextBox6.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBox6.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.053!
        Me.TextBox6.Width = 0.6449995!
        '
        'TextBox7
        '
        Me.TextBox7.DataField = "DocumentNumber"
        Me.TextBox7.Height = 0.1875!
        Me.TextBox7.Left = 0.874!
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox7.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        Me.TextBox7.SummaryGroup = "GroupHeader1"
        Me.TextBox7.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBox7.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.SubTotal
        Me.TextBox7.Text = Nothing
        Me.TextBox7.Top = 0.053!
        Me.TextBox7.Width = 0.7605!
        '
        'Label8
        '
        Me.Label8.Height = 0.1875!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label8.Text = "Documents:"
        Me.Label8.Top = 0.053!
        Me.Label8.Width = 0.823!
        '
        'rptExportSubGroupNewModified
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.99!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norm" &
        "al; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" &
        "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.VolumeReportTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExportTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumeReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BookReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents VolumeReportTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtExportTime As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents PageTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents VolumeReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents BookReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents PageReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
