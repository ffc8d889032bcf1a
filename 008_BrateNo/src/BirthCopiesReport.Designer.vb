Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BirthCopiesReport
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BirthCopiesReport))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label10 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PrintDateHeaderLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.DocumentNumberHeaderLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CountyLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.CurrentDateLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.TitileDividerLine = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.TitleLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.CriteriaTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.DocNumberTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.SerialNumberTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.NameTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.BirthDateTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.IssuedToTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.RelationshipTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.VoidTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.VoidReasonTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrintDateHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocumentNumberHeaderLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DocNumberTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SerialNumberTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BirthDateTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IssuedToTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelationshipTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoidTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VoidReasonTextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label13, Me.Label10, Me.Label7, Me.Label6, Me.Label3, Me.Label1, Me.PrintDateHeaderLabel, Me.DocumentNumberHeaderLabel, Me.CountyLabel, Me.CurrentDateLabel, Me.TitileDividerLine, Me.TitleLabel, Me.Line1, Me.CriteriaTextBox})
        Me.PageHeader1.Height = 0.8464168!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label13
        '
        Me.Label13.Height = 0.15625!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 8.781!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label13.Text = "Void Reason"
        Me.Label13.Top = 0.641!
        Me.Label13.Width = 1.217999!
        '
        'Label10
        '
        Me.Label10.Height = 0.15625!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 6.007!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label10.Text = "Relationship"
        Me.Label10.Top = 0.641!
        Me.Label10.Width = 1.01!
        '
        'Label7
        '
        Me.Label7.Height = 0.15625!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 4.801!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Issued To"
        Me.Label7.Top = 0.641!
        Me.Label7.Width = 1.126!
        '
        'Label6
        '
        Me.Label6.Height = 0.15625!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 3.999!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "Birth Date"
        Me.Label6.Top = 0.641!
        Me.Label6.Width = 0.75!
        '
        'Label3
        '
        Me.Label3.Height = 0.15625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.781!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Name"
        Me.Label3.Top = 0.641!
        Me.Label3.Width = 2.168001!
        '
        'Label1
        '
        Me.Label1.Height = 0.15625!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Serial #"
        Me.Label1.Top = 0.641!
        Me.Label1.Width = 0.853!
        '
        'PrintDateHeaderLabel
        '
        Me.PrintDateHeaderLabel.Height = 0.15625!
        Me.PrintDateHeaderLabel.HyperLink = Nothing
        Me.PrintDateHeaderLabel.Left = 7.07!
        Me.PrintDateHeaderLabel.Name = "PrintDateHeaderLabel"
        Me.PrintDateHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.PrintDateHeaderLabel.Text = "Print Date"
        Me.PrintDateHeaderLabel.Top = 0.641!
        Me.PrintDateHeaderLabel.Width = 1.251!
        '
        'DocumentNumberHeaderLabel
        '
        Me.DocumentNumberHeaderLabel.Height = 0.15625!
        Me.DocumentNumberHeaderLabel.HyperLink = Nothing
        Me.DocumentNumberHeaderLabel.Left = 0.906!
        Me.DocumentNumberHeaderLabel.Name = "DocumentNumberHeaderLabel"
        Me.DocumentNumberHeaderLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.DocumentNumberHeaderLabel.Text = "Document #"
        Me.DocumentNumberHeaderLabel.Top = 0.641!
        Me.DocumentNumberHeaderLabel.Width = 0.8119999!
        '
        'CountyLabel
        '
        Me.CountyLabel.Height = 0.1875!
        Me.CountyLabel.HyperLink = Nothing
        Me.CountyLabel.Left = 7.436501!
        Me.CountyLabel.Name = "CountyLabel"
        Me.CountyLabel.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
    "o-char-set: 0"
        Me.CountyLabel.Text = "County"
        Me.CountyLabel.Top = 0.1155!
        Me.CountyLabel.Width = 2.5625!
        '
        'CurrentDateLabel
        '
        Me.CurrentDateLabel.Height = 0.1875!
        Me.CurrentDateLabel.HyperLink = Nothing
        Me.CurrentDateLabel.Left = 7.437!
        Me.CurrentDateLabel.Name = "CurrentDateLabel"
        Me.CurrentDateLabel.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.CurrentDateLabel.Text = "Current Date"
        Me.CurrentDateLabel.Top = 0.303!
        Me.CurrentDateLabel.Width = 2.5625!
        '
        'TitileDividerLine
        '
        Me.TitileDividerLine.Height = 0!
        Me.TitileDividerLine.Left = 0!
        Me.TitileDividerLine.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TitileDividerLine.LineWeight = 4.0!
        Me.TitileDividerLine.Name = "TitileDividerLine"
        Me.TitileDividerLine.Top = 0.551!
        Me.TitileDividerLine.Width = 10.01!
        Me.TitileDividerLine.X1 = 0!
        Me.TitileDividerLine.X2 = 10.01!
        Me.TitileDividerLine.Y1 = 0.551!
        Me.TitileDividerLine.Y2 = 0.551!
        '
        'TitleLabel
        '
        Me.TitleLabel.Height = 0.25!
        Me.TitleLabel.HyperLink = Nothing
        Me.TitleLabel.Left = 0!
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.TitleLabel.Text = "Birth Copies Report"
        Me.TitleLabel.Top = 0.04050003!
        Me.TitleLabel.Width = 4.3125!
        '
        'Line1
        '
        Me.Line1.Height = 2.384186E-07!
        Me.Line1.Left = 0!
        Me.Line1.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.7969999!
        Me.Line1.Width = 10.01!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 10.01!
        Me.Line1.Y1 = 0.7969999!
        Me.Line1.Y2 = 0.7970001!
        '
        'CriteriaTextBox
        '
        Me.CriteriaTextBox.Height = 0.2!
        Me.CriteriaTextBox.Left = 0!
        Me.CriteriaTextBox.Name = "CriteriaTextBox"
        Me.CriteriaTextBox.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 1"
        Me.CriteriaTextBox.Text = "Criteria"
        Me.CriteriaTextBox.Top = 0.291!
        Me.CriteriaTextBox.Width = 6.219!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.DocNumberTextBox, Me.TextBox1, Me.SerialNumberTextBox, Me.NameTextBox, Me.BirthDateTextBox, Me.IssuedToTextBox, Me.RelationshipTextBox, Me.VoidTextBox, Me.VoidReasonTextBox})
        Me.Detail1.Height = 0.2359167!
        Me.Detail1.Name = "Detail1"
        '
        'DocNumberTextBox
        '
        Me.DocNumberTextBox.DataField = "DocNumber"
        Me.DocNumberTextBox.Height = 0.15625!
        Me.DocNumberTextBox.HyperLink = Nothing
        Me.DocNumberTextBox.Left = 0.906!
        Me.DocNumberTextBox.Name = "DocNumberTextBox"
        Me.DocNumberTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.DocNumberTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.DocNumberTextBox.Text = "DocNumber"
        Me.DocNumberTextBox.Top = 0.038!
        Me.DocNumberTextBox.Width = 0.8119999!
        '
        'TextBox1
        '
        Me.TextBox1.DataField = "PrintDateTime"
        Me.TextBox1.Height = 0.156!
        Me.TextBox1.Left = 7.07!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = resources.GetString("TextBox1.OutputFormat")
        Me.TextBox1.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.TextBox1.Text = "PrintDateTime"
        Me.TextBox1.Top = 0.038!
        Me.TextBox1.Width = 1.251!
        '
        'SerialNumberTextBox
        '
        Me.SerialNumberTextBox.DataField = "SerialNumber"
        Me.SerialNumberTextBox.Height = 0.15625!
        Me.SerialNumberTextBox.HyperLink = Nothing
        Me.SerialNumberTextBox.Left = 0!
        Me.SerialNumberTextBox.Name = "SerialNumberTextBox"
        Me.SerialNumberTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.SerialNumberTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.SerialNumberTextBox.Text = "SerialNumber"
        Me.SerialNumberTextBox.Top = 0.038!
        Me.SerialNumberTextBox.Width = 0.853!
        '
        'NameTextBox
        '
        Me.NameTextBox.DataField = "Name"
        Me.NameTextBox.Height = 0.15625!
        Me.NameTextBox.HyperLink = Nothing
        Me.NameTextBox.Left = 1.781!
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.NameTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.NameTextBox.Text = "Name"
        Me.NameTextBox.Top = 0.038!
        Me.NameTextBox.Width = 2.168001!
        '
        'BirthDateTextBox
        '
        Me.BirthDateTextBox.DataField = "BirthDate"
        Me.BirthDateTextBox.Height = 0.156!
        Me.BirthDateTextBox.Left = 3.999!
        Me.BirthDateTextBox.Name = "BirthDateTextBox"
        Me.BirthDateTextBox.OutputFormat = resources.GetString("BirthDateTextBox.OutputFormat")
        Me.BirthDateTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.BirthDateTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.BirthDateTextBox.Text = "BirthDate"
        Me.BirthDateTextBox.Top = 0.03800006!
        Me.BirthDateTextBox.Width = 0.75!
        '
        'IssuedToTextBox
        '
        Me.IssuedToTextBox.DataField = "IssuedTo"
        Me.IssuedToTextBox.Height = 0.15625!
        Me.IssuedToTextBox.HyperLink = Nothing
        Me.IssuedToTextBox.Left = 4.801!
        Me.IssuedToTextBox.Name = "IssuedToTextBox"
        Me.IssuedToTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.IssuedToTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.IssuedToTextBox.Text = "IssuedTo"
        Me.IssuedToTextBox.Top = 0.03800006!
        Me.IssuedToTextBox.Width = 1.126!
        '
        'RelationshipTextBox
        '
        Me.RelationshipTextBox.DataField = "Relationship"
        Me.RelationshipTextBox.Height = 0.15625!
        Me.RelationshipTextBox.HyperLink = Nothing
        Me.RelationshipTextBox.Left = 6.007!
        Me.RelationshipTextBox.Name = "RelationshipTextBox"
        Me.RelationshipTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.RelationshipTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.RelationshipTextBox.Text = "Relationship"
        Me.RelationshipTextBox.Top = 0.038!
        Me.RelationshipTextBox.Width = 1.01!
        '
        'VoidTextBox
        '
        Me.VoidTextBox.DataField = "VoidX"
        Me.VoidTextBox.Height = 0.156!
        Me.VoidTextBox.HyperLink = Nothing
        Me.VoidTextBox.Left = 8.321!
        Me.VoidTextBox.MultiLine = False
        Me.VoidTextBox.Name = "VoidTextBox"
        Me.VoidTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: center;" & _
    " white-space: nowrap; ddo-char-set: 0"
        Me.VoidTextBox.Text = "- VOID -"
        Me.VoidTextBox.Top = 0.038!
        Me.VoidTextBox.Width = 0.46!
        '
        'VoidReasonTextBox
        '
        Me.VoidReasonTextBox.DataField = "VoidReason"
        Me.VoidReasonTextBox.Height = 0.15625!
        Me.VoidReasonTextBox.HyperLink = Nothing
        Me.VoidReasonTextBox.Left = 8.781!
        Me.VoidReasonTextBox.Name = "VoidReasonTextBox"
        Me.VoidReasonTextBox.Padding = New GrapeCity.ActiveReports.PaddingEx(3, 0, 0, 0)
        Me.VoidReasonTextBox.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; ddo-char-set: 0"
        Me.VoidReasonTextBox.Text = "Void Reason"
        Me.VoidReasonTextBox.Top = 0.038!
        Me.VoidReasonTextBox.Width = 1.217999!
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
        Me.Picture.Left = 0!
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
        Me.txtPageOf.Left = 7.624001!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.137!
        Me.txtPageOf.Width = 2.375!
        '
        'BirthCopiesReport
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0.5!
        Me.PageSettings.Margins.Left = 0.5!
        Me.PageSettings.Margins.Right = 0.5!
        Me.PageSettings.Margins.Top = 0.5!
        Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.0!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; f" & _
            "ont-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrintDateHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocumentNumberHeaderLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TitleLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CriteriaTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DocNumberTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SerialNumberTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BirthDateTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IssuedToTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelationshipTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoidTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VoidReasonTextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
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
    Private WithEvents PrintDateHeaderLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents DocNumberTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents CriteriaTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label10 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents SerialNumberTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents NameTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents BirthDateTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents IssuedToTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents RelationshipTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents VoidTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents VoidReasonTextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
