Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptExport
    Inherits GrapeCity.ActiveReports.SectionReport

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptExport))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.txtCriteria = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.txtDocs = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtImages = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtXML = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtTif = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPages = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtExportTime = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.DetailsSubReport = New GrapeCity.ActiveReports.SectionReportModel.SubReport
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.FileTypeLabel = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtImages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtXML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExportTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FileTypeLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblCriteria, Me.Label2, Me.lblCountyName, Me.lblDate, Me.Line, Me.txtCriteria})
        Me.PageHeader1.Height = 0.7395833!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'lblCriteria
        '
        Me.lblCriteria.Height = 0.1875!
        Me.lblCriteria.HyperLink = Nothing
        Me.lblCriteria.Left = 0.0625!
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.lblCriteria.Text = ""
        Me.lblCriteria.Top = 0.4375!
        Me.lblCriteria.Width = 4.5625!
        '
        'Label2
        '
        Me.Label2.Height = 0.25!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 0.0625!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Export Summary"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 2.75!
        '
        'lblCountyName
        '
        Me.lblCountyName.Height = 0.1875!
        Me.lblCountyName.HyperLink = Nothing
        Me.lblCountyName.Left = 4.875!
        Me.lblCountyName.Name = "lblCountyName"
        Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblCountyName.Text = ""
        Me.lblCountyName.Top = 0.0!
        Me.lblCountyName.Width = 2.5625!
        '
        'lblDate
        '
        Me.lblDate.Height = 0.2!
        Me.lblDate.HyperLink = Nothing
        Me.lblDate.Left = 4.875!
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.lblDate.Text = ""
        Me.lblDate.Top = 0.1875!
        Me.lblDate.Width = 2.5625!
        '
        'Line
        '
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0625!
        Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Line.LineWeight = 4.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 0.6875!
        Me.Line.Width = 7.375!
        Me.Line.X1 = 0.0625!
        Me.Line.X2 = 7.4375!
        Me.Line.Y1 = 0.6875!
        Me.Line.Y2 = 0.6875!
        '
        'txtCriteria
        '
        Me.txtCriteria.Height = 0.1875!
        Me.txtCriteria.Left = 0.0625!
        Me.txtCriteria.Name = "txtCriteria"
        Me.txtCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtCriteria.Text = Nothing
        Me.txtCriteria.Top = 0.25!
        Me.txtCriteria.Width = 4.5625!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtDocs, Me.txtImages, Me.txtXML, Me.txtTif, Me.txtPages, Me.txtExportTime, Me.DetailsSubReport})
        Me.Detail1.Height = 0.417!
        Me.Detail1.Name = "Detail1"
        '
        'txtDocs
        '
        Me.txtDocs.DataField = "Docs"
        Me.txtDocs.Height = 0.1875!
        Me.txtDocs.Left = 1.9375!
        Me.txtDocs.Name = "txtDocs"
        Me.txtDocs.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtDocs.Text = Nothing
        Me.txtDocs.Top = 0.0!
        Me.txtDocs.Width = 0.5625!
        '
        'txtImages
        '
        Me.txtImages.DataField = "Images"
        Me.txtImages.Height = 0.1875!
        Me.txtImages.Left = 4.5!
        Me.txtImages.Name = "txtImages"
        Me.txtImages.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtImages.Text = Nothing
        Me.txtImages.Top = 0.0!
        Me.txtImages.Width = 0.625!
        '
        'txtXML
        '
        Me.txtXML.DataField = "XMLDataFiles"
        Me.txtXML.Height = 0.1875!
        Me.txtXML.Left = 5.5!
        Me.txtXML.Name = "txtXML"
        Me.txtXML.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtXML.Text = Nothing
        Me.txtXML.Top = 0.0!
        Me.txtXML.Width = 0.6875!
        '
        'txtTif
        '
        Me.txtTif.DataField = "TifFiles"
        Me.txtTif.Height = 0.1875!
        Me.txtTif.Left = 6.5!
        Me.txtTif.Name = "txtTif"
        Me.txtTif.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtTif.Text = Nothing
        Me.txtTif.Top = 0.0!
        Me.txtTif.Width = 0.9369998!
        '
        'txtPages
        '
        Me.txtPages.DataField = "Pages"
        Me.txtPages.Height = 0.1875!
        Me.txtPages.Left = 3.125!
        Me.txtPages.Name = "txtPages"
        Me.txtPages.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtPages.Text = Nothing
        Me.txtPages.Top = 0.0!
        Me.txtPages.Width = 0.9375!
        '
        'txtExportTime
        '
        Me.txtExportTime.DataField = "ExportTime"
        Me.txtExportTime.Height = 0.1875!
        Me.txtExportTime.Left = 0.0625!
        Me.txtExportTime.Name = "txtExportTime"
        Me.txtExportTime.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtExportTime.Text = Nothing
        Me.txtExportTime.Top = 0.0!
        Me.txtExportTime.Width = 1.5!
        '
        'DetailsSubReport
        '
        Me.DetailsSubReport.CloseBorder = False
        Me.DetailsSubReport.Height = 0.125!
        Me.DetailsSubReport.Left = 0.437!
        Me.DetailsSubReport.Name = "DetailsSubReport"
        Me.DetailsSubReport.Report = Nothing
        Me.DetailsSubReport.Top = 0.272!
        Me.DetailsSubReport.Width = 7.0!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.Picture})
        Me.PageFooter1.Height = 0.477!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 5.75!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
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
        Me.txtPageCount.Left = 2.5625!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.125!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'Picture
        '
        Me.Picture.Height = 0.4375!
        Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"), System.IO.Stream)
        Me.Picture.Left = 0!
        Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Picture.Name = "Picture"
        Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.Picture.Top = 0!
        Me.Picture.Width = 2.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label3, Me.Label4, Me.FileTypeLabel, Me.Label6, Me.Label7, Me.Line1})
        Me.GroupHeader1.Height = 0.1979167!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 1.9375!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "# of Docs"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 0.625!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 4.375!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "# of Images"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 0.8125!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 5.375!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "# of XML Files"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.9375!
        '
        'FileTypeLabel
        '
        Me.FileTypeLabel.Height = 0.1875!
        Me.FileTypeLabel.HyperLink = Nothing
        Me.FileTypeLabel.Left = 6.5!
        Me.FileTypeLabel.Name = "FileTypeLabel"
        Me.FileTypeLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.FileTypeLabel.Text = "# of Tif Files"
        Me.FileTypeLabel.Top = 0.0!
        Me.FileTypeLabel.Width = 0.9369998!
        '
        'Label6
        '
        Me.Label6.Height = 0.1875!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 2.875!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label6.Text = "# of Pages Indexed"
        Me.Label6.Top = 0.0!
        Me.Label6.Width = 1.25!
        '
        'Label7
        '
        Me.Label7.Height = 0.1875!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.0625!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label7.Text = "Export Date/Time"
        Me.Label7.Top = 0.0!
        Me.Label7.Width = 1.1875!
        '
        'Line1
        '
        Me.Line1.Height = 0.0!
        Me.Line1.Left = 0.0625!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.1875!
        Me.Line1.Width = 7.375!
        Me.Line1.X1 = 0.0625!
        Me.Line1.X2 = 7.4375!
        Me.Line1.Y1 = 0.1875!
        Me.Line1.Y2 = 0.1875!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptExport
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtImages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtXML, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExportTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileTypeLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents FileTypeLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents txtDocs As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtImages As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtXML As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtTif As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtCriteria As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtPages As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents txtExportTime As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents DetailsSubReport As GrapeCity.ActiveReports.SectionReportModel.SubReport
End Class
End Namespace
