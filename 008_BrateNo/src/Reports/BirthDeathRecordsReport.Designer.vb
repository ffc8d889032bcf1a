Namespace BrateNo.Reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class BirthDeathRecordsReport
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BirthDeathRecordsReport))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.DocumentNumberHeaderLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.BirthDateLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.DeathDateLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CountyLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CurrentDateLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TitileDividerLine = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TitleLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.CriteriaTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.DocNumberTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.NameTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.RecordedTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.BirthDateTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.DeathDateTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.LineSeparator = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.TotalsShape = New GrapeCity.ActiveReports.SectionReportModel.Shape()
        Me.TotalBirthRecordsLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TotalDeathRecordsLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TotalRecordsLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.IsBirthTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.IsDeathTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TotalRecordsTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblNoResults = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.DocumentNumberHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BirthDateLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeathDateLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocNumberTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecordedTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BirthDateTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeathDateTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotalBirthRecordsLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotalDeathRecordsLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotalRecordsLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsBirthTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IsDeathTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TotalRecordsTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblNoResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.DocumentNumberHeaderLabel, Me.Label3, Me.Label1, Me.Label6, Me.Label2, Me.BirthDateLabel, Me.DeathDateLabel, Me.CountyLabel, Me.CurrentDateLabel, Me.TitileDividerLine, Me.TitleLabel, Me.Line1, Me.CriteriaTextBox, Me.lblNoResults})
        Me.PageHeader1.Height = 0.817!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'DocumentNumberHeaderLabel
        '
        Me.DocumentNumberHeaderLabel.Height = 0.15625!
        Me.DocumentNumberHeaderLabel.HyperLink = Nothing
        Me.DocumentNumberHeaderLabel.Left = 0!
        Me.DocumentNumberHeaderLabel.Name = "DocumentNumberHeaderLabel"
        Me.DocumentNumberHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.DocumentNumberHeaderLabel.Text = "Document #"
        Me.DocumentNumberHeaderLabel.Top = 0.641!
        Me.DocumentNumberHeaderLabel.Width = 0.8119999!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.8850001!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Instrument"
        Me.Label3.Top = 0.641!
        Me.Label3.Width = 1.408!
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 2.375!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Doc Date"
        Me.Label1.Top = 0.641!
        Me.Label1.Width = 0.75!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.258!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Recorded"
        Me.Label6.Top = 0.641!
        Me.Label6.Width = 0.75!
        '
        'Label2
        '
        Me.Label2.Height = 0.15625!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 4.06!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Name"
        Me.Label2.Top = 0.641!
        Me.Label2.Width = 1.783!
        '
        'BirthDateLabel
        '
        Me.BirthDateLabel.Height = 0.15625!
        Me.BirthDateLabel.HyperLink = Nothing
        Me.BirthDateLabel.Left = 5.908!
        Me.BirthDateLabel.Name = "BirthDateLabel"
        Me.BirthDateLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.BirthDateLabel.Text = "Birth Date"
        Me.BirthDateLabel.Top = 0.641!
        Me.BirthDateLabel.Width = 0.75!
        '
        'DeathDateLabel
        '
        Me.DeathDateLabel.Height = 0.15625!
        Me.DeathDateLabel.HyperLink = Nothing
        Me.DeathDateLabel.Left = 6.751!
        Me.DeathDateLabel.Name = "DeathDateLabel"
        Me.DeathDateLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.DeathDateLabel.Text = "Death Date"
        Me.DeathDateLabel.Top = 0.641!
        Me.DeathDateLabel.Width = 0.75!
        '
        'CountyLabel
        '
        Me.CountyLabel.Height = 0.1875!
        Me.CountyLabel.HyperLink = Nothing
        Me.CountyLabel.Left = 5.011!
        Me.CountyLabel.Name = "CountyLabel"
        Me.CountyLabel.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" &
    "o-char-set: 0"
        Me.CountyLabel.Text = "County"
        Me.CountyLabel.Top = 0.115!
        Me.CountyLabel.Width = 2.49!
        '
        'CurrentDateLabel
        '
        Me.CurrentDateLabel.Height = 0.1875!
        Me.CurrentDateLabel.HyperLink = Nothing
        Me.CurrentDateLabel.Left = 5.011!
        Me.CurrentDateLabel.Name = "CurrentDateLabel"
        Me.CurrentDateLabel.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.CurrentDateLabel.Text = "Current Date"
        Me.CurrentDateLabel.Top = 0.303!
        Me.CurrentDateLabel.Width = 2.49!
        '
        'TitileDividerLine
        '
        Me.TitileDividerLine.Height = 0.0!
        Me.TitileDividerLine.Left = 0.0!
        Me.TitileDividerLine.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TitileDividerLine.LineWeight = 4.0!
        Me.TitileDividerLine.Name = "TitileDividerLine"
        Me.TitileDividerLine.Top = 0.551!
        Me.TitileDividerLine.Width = 7.501!
        Me.TitileDividerLine.X1 = 0.0!
        Me.TitileDividerLine.X2 = 7.501!
        Me.TitileDividerLine.Y1 = 0.551!
        Me.TitileDividerLine.Y2 = 0.551!
        '
        'TitleLabel
        '
        Me.TitleLabel.Height = 0.25!
        Me.TitleLabel.HyperLink = Nothing
        Me.TitleLabel.Left = 0.0!
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.TitleLabel.Text = "Birth Copies Report"
        Me.TitleLabel.Top = 0.04050003!
        Me.TitleLabel.Width = 4.3125!
        '
        'Line1
        '
        Me.Line1.Height = 1.192093E-07!
        Me.Line1.Left = 0.0!
        Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.7969999!
        Me.Line1.Width = 7.501!
        Me.Line1.X1 = 0.0!
        Me.Line1.X2 = 7.501!
        Me.Line1.Y1 = 0.7969999!
        Me.Line1.Y2 = 0.797!
        '
        'CriteriaTextBox
        '
        Me.CriteriaTextBox.Height = 0.2!
        Me.CriteriaTextBox.Left = 0.0!
        Me.CriteriaTextBox.Name = "CriteriaTextBox"
        Me.CriteriaTextBox.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 1"
        Me.CriteriaTextBox.Text = "Criteria"
        Me.CriteriaTextBox.Top = 0.291!
        Me.CriteriaTextBox.Width = 5.011!
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.DocNumberTextBox, Me.NameTextBox, Me.RecordedTextBox, Me.TextBox2, Me.TextBox1, Me.BirthDateTextBox, Me.DeathDateTextBox, Me.LineSeparator})
        Me.Detail1.Height = 0.2498889!
        Me.Detail1.Name = "Detail1"
        '
        'DocNumberTextBox
        '
        Me.DocNumberTextBox.DataField = "DocumentNumber"
        Me.DocNumberTextBox.Height = 0.15625!
        Me.DocNumberTextBox.HyperLink = Nothing
        Me.DocNumberTextBox.Left = 0.0!
        Me.DocNumberTextBox.Name = "DocNumberTextBox"
        Me.DocNumberTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.DocNumberTextBox.Text = "DocumentNumber"
        Me.DocNumberTextBox.Top = 0.03800006!
        Me.DocNumberTextBox.Width = 0.8119999!
        '
        'NameTextBox
        '
        Me.NameTextBox.DataField = "InstrumentName"
        Me.NameTextBox.Height = 0.15625!
        Me.NameTextBox.HyperLink = Nothing
        Me.NameTextBox.Left = 0.8850001!
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.NameTextBox.Text = "InstrumentName"
        Me.NameTextBox.Top = 0.038!
        Me.NameTextBox.Width = 1.408!
        '
        'RecordedTextBox
        '
        Me.RecordedTextBox.DataField = "RecordDateTime"
        Me.RecordedTextBox.Height = 0.156!
        Me.RecordedTextBox.Left = 3.258!
        Me.RecordedTextBox.Name = "RecordedTextBox"
        Me.RecordedTextBox.OutputFormat = resources.GetString("RecordedTextBox.OutputFormat")
        Me.RecordedTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.RecordedTextBox.Text = "RecordDateTime"
        Me.RecordedTextBox.Top = 0.03800006!
        Me.RecordedTextBox.Width = 0.75!
        '
        'TextBox2
        '
        Me.TextBox2.DataField = "DocumentDate"
        Me.TextBox2.Height = 0.156!
        Me.TextBox2.Left = 2.375!
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OutputFormat = resources.GetString("TextBox2.OutputFormat")
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox2.Text = "DocumentDate"
        Me.TextBox2.Top = 0.03799999!
        Me.TextBox2.Width = 0.75!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "FullName"
        Me.TextBox1.Height = 0.15625!
        Me.TextBox1.Left = 4.06!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox1.Text = "FullName"
        Me.TextBox1.Top = 0.038!
        Me.TextBox1.Width = 1.783!
        '
        'BirthDateTextBox
        '
        Me.BirthDateTextBox.DataField = "BirthDate"
        Me.BirthDateTextBox.Height = 0.156!
        Me.BirthDateTextBox.Left = 5.908!
        Me.BirthDateTextBox.Name = "BirthDateTextBox"
        Me.BirthDateTextBox.OutputFormat = resources.GetString("BirthDateTextBox.OutputFormat")
        Me.BirthDateTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.BirthDateTextBox.Text = "BirthDate"
        Me.BirthDateTextBox.Top = 0.038!
        Me.BirthDateTextBox.Width = 0.75!
        '
        'DeathDateTextBox
        '
        Me.DeathDateTextBox.DataField = "DeathDate"
        Me.DeathDateTextBox.Height = 0.156!
        Me.DeathDateTextBox.Left = 6.751!
        Me.DeathDateTextBox.Name = "DeathDateTextBox"
        Me.DeathDateTextBox.OutputFormat = resources.GetString("DeathDateTextBox.OutputFormat")
        Me.DeathDateTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.DeathDateTextBox.Text = "DeathDate"
        Me.DeathDateTextBox.Top = 0.038!
        Me.DeathDateTextBox.Width = 0.75!
        '
        'LineSeparator
        '
        Me.LineSeparator.Height = 0.0!
        Me.LineSeparator.Left = 0.0!
        Me.LineSeparator.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LineSeparator.LineWeight = 2.0!
        Me.LineSeparator.Name = "LineSeparator"
        Me.LineSeparator.Top = 0.236!
        Me.LineSeparator.Width = 7.501!
        Me.LineSeparator.X1 = 0.0!
        Me.LineSeparator.X2 = 7.501!
        Me.LineSeparator.Y1 = 0.236!
        Me.LineSeparator.Y2 = 0.236!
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
        Me.txtPageOf.Left = 5.126!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.137!
        Me.txtPageOf.Width = 2.375!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.Visible = False
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TotalsShape, Me.TotalBirthRecordsLabel, Me.TotalDeathRecordsLabel, Me.TotalRecordsLabel, Me.IsBirthTextBox, Me.IsDeathTextBox, Me.TotalRecordsTextBox})
        Me.GroupFooter1.Height = 0.87525!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'TotalsShape
        '
        Me.TotalsShape.Height = 0.7500001!
        Me.TotalsShape.Left = 4.876!
        Me.TotalsShape.Name = "TotalsShape"
        Me.TotalsShape.RoundingRadius = New GrapeCity.ActiveReports.Controls.CornersRadius(9.999999!, Nothing, Nothing, Nothing, Nothing)
        Me.TotalsShape.Top = 0.104!
        Me.TotalsShape.Width = 2.625!
        '
        'TotalBirthRecordsLabel
        '
        Me.TotalBirthRecordsLabel.Height = 0.15625!
        Me.TotalBirthRecordsLabel.HyperLink = Nothing
        Me.TotalBirthRecordsLabel.Left = 5.028!
        Me.TotalBirthRecordsLabel.Name = "TotalBirthRecordsLabel"
        Me.TotalBirthRecordsLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.TotalBirthRecordsLabel.Text = "Total Birth Records:"
        Me.TotalBirthRecordsLabel.Top = 0.251!
        Me.TotalBirthRecordsLabel.Width = 1.573!
        '
        'TotalDeathRecordsLabel
        '
        Me.TotalDeathRecordsLabel.Height = 0.15625!
        Me.TotalDeathRecordsLabel.HyperLink = Nothing
        Me.TotalDeathRecordsLabel.Left = 5.028!
        Me.TotalDeathRecordsLabel.Name = "TotalDeathRecordsLabel"
        Me.TotalDeathRecordsLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.TotalDeathRecordsLabel.Text = "Total Death Records:"
        Me.TotalDeathRecordsLabel.Top = 0.407!
        Me.TotalDeathRecordsLabel.Width = 1.573!
        '
        'TotalRecordsLabel
        '
        Me.TotalRecordsLabel.Height = 0.15625!
        Me.TotalRecordsLabel.HyperLink = Nothing
        Me.TotalRecordsLabel.Left = 5.028!
        Me.TotalRecordsLabel.Name = "TotalRecordsLabel"
        Me.TotalRecordsLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.TotalRecordsLabel.Text = "Total Records:"
        Me.TotalRecordsLabel.Top = 0.563!
        Me.TotalRecordsLabel.Width = 1.573!
        '
        'IsBirthTextBox
        '
        Me.IsBirthTextBox.DataField = "IsBirth"
        Me.IsBirthTextBox.Height = 0.156!
        Me.IsBirthTextBox.Left = 6.601!
        Me.IsBirthTextBox.Name = "IsBirthTextBox"
        Me.IsBirthTextBox.OutputFormat = resources.GetString("IsBirthTextBox.OutputFormat")
        Me.IsBirthTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.IsBirthTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; d" &
    "do-char-set: 0"
        Me.IsBirthTextBox.SummaryGroup = "GroupHeader1"
        Me.IsBirthTextBox.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.IsBirthTextBox.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.IsBirthTextBox.Text = "IsBirth"
        Me.IsBirthTextBox.Top = 0.251!
        Me.IsBirthTextBox.Width = 0.75!
        '
        'IsDeathTextBox
        '
        Me.IsDeathTextBox.DataField = "IsDeath"
        Me.IsDeathTextBox.Height = 0.156!
        Me.IsDeathTextBox.Left = 6.601!
        Me.IsDeathTextBox.Name = "IsDeathTextBox"
        Me.IsDeathTextBox.OutputFormat = resources.GetString("IsDeathTextBox.OutputFormat")
        Me.IsDeathTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.IsDeathTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; d" &
    "do-char-set: 0"
        Me.IsDeathTextBox.SummaryGroup = "GroupHeader1"
        Me.IsDeathTextBox.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.IsDeathTextBox.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.IsDeathTextBox.Text = "IsDeath"
        Me.IsDeathTextBox.Top = 0.407!
        Me.IsDeathTextBox.Width = 0.75!
        '
        'TotalRecordsTextBox
        '
        Me.TotalRecordsTextBox.DataField = "IsBirth"
        Me.TotalRecordsTextBox.Height = 0.156!
        Me.TotalRecordsTextBox.Left = 6.601!
        Me.TotalRecordsTextBox.Name = "TotalRecordsTextBox"
        Me.TotalRecordsTextBox.OutputFormat = resources.GetString("TotalRecordsTextBox.OutputFormat")
        Me.TotalRecordsTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TotalRecordsTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right; d" &
    "do-char-set: 0"
        Me.TotalRecordsTextBox.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
        Me.TotalRecordsTextBox.SummaryGroup = "GroupHeader1"
        Me.TotalRecordsTextBox.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TotalRecordsTextBox.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TotalRecordsTextBox.Text = "Total"
        Me.TotalRecordsTextBox.Top = 0.563!
        Me.TotalRecordsTextBox.Width = 0.75!
        '
        'lblNoResults
        '
        Me.lblNoResults.Height = 0.2!
        Me.lblNoResults.HyperLink = Nothing
        Me.lblNoResults.Left = 2.74!
        Me.lblNoResults.Name = "lblNoResults"
        Me.lblNoResults.Style = "font-family: Tahoma; font-size: 9.75pt; font-style: italic; font-weight: bold; te" &
    "xt-align: center; ddo-char-set: 0"
        Me.lblNoResults.Text = "No Results Found"
        Me.lblNoResults.Top = 0.899!
        Me.lblNoResults.Width = 2.0!
        '
        'BirthDeathRecordsReport
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" &
            "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" &
            "ic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.DocumentNumberHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BirthDateLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeathDateLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocNumberTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecordedTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BirthDateTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeathDateTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotalBirthRecordsLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotalDeathRecordsLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotalRecordsLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsBirthTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IsDeathTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TotalRecordsTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblNoResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents CountyLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents CurrentDateLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TitileDividerLine As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents DocumentNumberHeaderLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TitleLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents DocNumberTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents CriteriaTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents NameTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents RecordedTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents BirthDateLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents DeathDateLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents BirthDateTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents DeathDateTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents LineSeparator As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents TotalBirthRecordsLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TotalDeathRecordsLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TotalRecordsLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents IsBirthTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents IsDeathTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TotalRecordsTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TotalsShape As GrapeCity.ActiveReports.SectionReportModel.Shape
    Private WithEvents lblNoResults As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
