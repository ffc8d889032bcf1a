Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptSalesAssessors
    Inherits GrapeCity.ActiveReports.SectionReport

    'GrapeCity.ActiveReports SectionReport overrides Dispose to clean up 
    'the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the GrapeCity.ActiveReports Designer
    'It can be modified using the GrapeCity.ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSalesAssessors))
Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
Me.txtGrantor = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.txtGrantee = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.txtConsideration = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.txtLegal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.txtBookPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.subGrantors = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
Me.subGrantees = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
Me.SubLegals = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.BookPageReportLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.lblDate, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtLegal, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtBookPage, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.BookPageReportLabel, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
'
'PageHeader1
'
Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label2, Me.lblCriteria, Me.lblCountyName, Me.lblDate})
Me.PageHeader1.Height = 0.40625!
Me.PageHeader1.Name = "PageHeader1"
'
'Label2
'
Me.Label2.Height = 0.25!
Me.Label2.HyperLink = Nothing
Me.Label2.Left = 0.063!
Me.Label2.Name = "Label2"
Me.Label2.Style = "font-family: Tahoma; font-size: 12pt; font-weight: bold; ddo-char-set: 0"
Me.Label2.Text = "Grantor/Grantee - Land Transfer Report"
Me.Label2.Top = 0!
Me.Label2.Width = 4.271!
'
'lblCriteria
'
Me.lblCriteria.Height = 0.1875!
Me.lblCriteria.HyperLink = Nothing
Me.lblCriteria.Left = 0.063!
Me.lblCriteria.Name = "lblCriteria"
Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
Me.lblCriteria.Text = ""
Me.lblCriteria.Top = 0.1875!
Me.lblCriteria.Width = 6.9375!
'
'lblCountyName
'
Me.lblCountyName.Height = 0.1875!
Me.lblCountyName.HyperLink = Nothing
Me.lblCountyName.Left = 7.3755!
Me.lblCountyName.Name = "lblCountyName"
Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
Me.lblCountyName.Text = ""
Me.lblCountyName.Top = 0!
Me.lblCountyName.Width = 2.5625!
'
'lblDate
'
Me.lblDate.Height = 0.2!
Me.lblDate.HyperLink = Nothing
Me.lblDate.Left = 7.3755!
Me.lblDate.Name = "lblDate"
Me.lblDate.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
Me.lblDate.Text = ""
Me.lblDate.Top = 0.1875!
Me.lblDate.Width = 2.5625!
'
'Detail1
'
Me.Detail1.CanShrink = True
Me.Detail1.ColumnSpacing = 0.0!
Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtGrantor, Me.txtGrantee, Me.txtConsideration, Me.txtLegal, Me.txtBookPage, Me.subGrantors, Me.subGrantees, Me.Line2, Me.SubLegals})
Me.Detail1.Height = 0.3229167!
Me.Detail1.KeepTogether = True
Me.Detail1.Name = "Detail1"
'
'txtGrantor
'
Me.txtGrantor.CanShrink = True
Me.txtGrantor.DataField = "Grantor"
Me.txtGrantor.Height = 0.156!
Me.txtGrantor.Left = 0.06299996!
Me.txtGrantor.Name = "txtGrantor"
Me.txtGrantor.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap"
Me.txtGrantor.Text = Nothing
Me.txtGrantor.Top = 2.793968E-09!
Me.txtGrantor.Width = 2.761!
'
'txtGrantee
'
Me.txtGrantee.DataField = "FullGrantee"
Me.txtGrantee.Height = 0.156!
Me.txtGrantee.Left = 2.875!
Me.txtGrantee.Name = "txtGrantee"
Me.txtGrantee.Style = "font-family: Tahoma; font-size: 8.25pt; white-space: nowrap"
Me.txtGrantee.Text = Nothing
Me.txtGrantee.Top = 0.01041667!
Me.txtGrantee.Width = 2.73!
'
'txtConsideration
'
Me.txtConsideration.DataField = "Consideration"
Me.txtConsideration.Height = 0.156!
Me.txtConsideration.Left = 6.094!
Me.txtConsideration.Name = "txtConsideration"
Me.txtConsideration.OutputFormat = resources.GetString("txtConsideration.OutputFormat")
Me.txtConsideration.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right"
Me.txtConsideration.Text = Nothing
Me.txtConsideration.Top = 0!
Me.txtConsideration.Width = 0.906!
'
'txtLegal
'
Me.txtLegal.DataField = "Legal"
Me.txtLegal.Height = 0.156!
Me.txtLegal.Left = 7.375!
Me.txtLegal.Name = "txtLegal"
Me.txtLegal.Style = "font-family: Tahoma; font-size: 8.25pt"
Me.txtLegal.Text = Nothing
Me.txtLegal.Top = 0!
Me.txtLegal.Visible = False
Me.txtLegal.Width = 1.021!
'
'txtBookPage
'
Me.txtBookPage.DataField = "BookPage"
Me.txtBookPage.Height = 0.156!
Me.txtBookPage.Left = 8.741!
Me.txtBookPage.Name = "txtBookPage"
Me.txtBookPage.Style = "font-family: Tahoma; font-size: 8.25pt"
Me.txtBookPage.Text = Nothing
Me.txtBookPage.Top = 0.01!
Me.txtBookPage.Width = 1.01!
'
'subGrantors
'
Me.subGrantors.CloseBorder = False
Me.subGrantors.Height = 0.05158341!
Me.subGrantors.Left = 0.063!
Me.subGrantors.Name = "subGrantors"
Me.subGrantors.Report = Nothing
Me.subGrantors.ReportName = "SubReport1"
Me.subGrantors.Top = 0.176!
Me.subGrantors.Width = 2.761!
'
'subGrantees
'
Me.subGrantees.CloseBorder = False
Me.subGrantees.Height = 0.05200002!
Me.subGrantees.Left = 2.875!
Me.subGrantees.Name = "subGrantees"
Me.subGrantees.Report = Nothing
Me.subGrantees.ReportName = "SubReport1"
Me.subGrantees.Top = 0.176!
Me.subGrantees.Width = 2.73!
'
'Line2
'
Me.Line2.Height = 0!
Me.Line2.Left = 0!
Me.Line2.LineWeight = 1!
Me.Line2.Name = "Line2"
Me.Line2.Top = 0!
Me.Line2.Visible = False
Me.Line2.Width = 10.0!
Me.Line2.X1 = 0!
Me.Line2.X2 = 10.0!
Me.Line2.Y1 = 0!
Me.Line2.Y2 = 0!
'
'SubLegals
'
Me.SubLegals.CloseBorder = False
Me.SubLegals.Height = 0.06200001!
Me.SubLegals.Left = 0.0630002!
Me.SubLegals.Name = "SubLegals"
Me.SubLegals.Report = Nothing
Me.SubLegals.ReportName = "SubReport1"
Me.SubLegals.Top = 0.25!
Me.SubLegals.Width = 9.750001!
'
'PageFooter1
'
Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPageCount, Me.txtPage, Me.Picture})
Me.PageFooter1.Height = 0.438!
Me.PageFooter1.Name = "PageFooter1"
'
'txtPageOf
'
Me.txtPageOf.Height = 0.2!
Me.txtPageOf.Left = 8.25!
Me.txtPageOf.Name = "txtPageOf"
Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
Me.txtPageOf.Text = Nothing
Me.txtPageOf.Top = 0.083!
Me.txtPageOf.Width = 1.6875!
'
'txtPageCount
'
Me.txtPageCount.Height = 0.2!
Me.txtPageCount.Left = 2.5625!
Me.txtPageCount.Name = "txtPageCount"
Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
Me.txtPageCount.Text = Nothing
Me.txtPageCount.Top = 0.083!
Me.txtPageCount.Visible = False
Me.txtPageCount.Width = 0.375!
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
Me.txtPage.Top = 0.083!
Me.txtPage.Visible = False
Me.txtPage.Width = 0.375!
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
Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label3, Me.Label4, Me.Label5, Me.BookPageReportLabel, Me.Line1})
Me.GroupHeader1.Height = 0.198!
Me.GroupHeader1.Name = "GroupHeader1"
Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
'
'Label1
'
Me.Label1.Height = 0.1770833!
Me.Label1.HyperLink = Nothing
Me.Label1.Left = 0.06299996!
Me.Label1.Name = "Label1"
Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
Me.Label1.Text = "Grantor"
Me.Label1.Top = 0!
Me.Label1.Width = 1.208333!
'
'Label3
'
Me.Label3.Height = 0.1666667!
Me.Label3.HyperLink = Nothing
Me.Label3.Left = 2.875!
Me.Label3.Name = "Label3"
Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
Me.Label3.Text = "Grantee"
Me.Label3.Top = 0!
Me.Label3.Width = 1.385417!
'
'Label4
'
Me.Label4.Height = 0.177!
Me.Label4.HyperLink = Nothing
Me.Label4.Left = 6.094!
Me.Label4.Name = "Label4"
Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
Me.Label4.Text = "Consideration"
Me.Label4.Top = 0.021!
Me.Label4.Width = 0.906!
'
'Label5
'
Me.Label5.Height = 0.1979167!
Me.Label5.HyperLink = Nothing
Me.Label5.Left = 7.667!
Me.Label5.Name = "Label5"
Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
Me.Label5.Text = "Legal"
Me.Label5.Top = 0!
Me.Label5.Visible = False
Me.Label5.Width = 1.0!
'
'BookPageReportLabel
'
Me.BookPageReportLabel.Height = 0.1979167!
Me.BookPageReportLabel.HyperLink = Nothing
Me.BookPageReportLabel.Left = 8.667001!
Me.BookPageReportLabel.Name = "BookPageReportLabel"
Me.BookPageReportLabel.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
Me.BookPageReportLabel.Text = "Book - Page"
Me.BookPageReportLabel.Top = 0!
Me.BookPageReportLabel.Width = 1.27!
'
'Line1
'
Me.Line1.Height = 0!
Me.Line1.Left = 0!
Me.Line1.LineWeight = 1!
Me.Line1.Name = "Line1"
Me.Line1.Top = 0.198!
Me.Line1.Width = 10.0!
Me.Line1.X1 = 0!
Me.Line1.X2 = 10.0!
Me.Line1.Y1 = 0.198!
Me.Line1.Y2 = 0.198!
'
'GroupFooter1
'
Me.GroupFooter1.Height = 0!
Me.GroupFooter1.Name = "GroupFooter1"
'
'rptSalesAssessors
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
Me.Sections.Add(Me.GroupHeader1)
Me.Sections.Add(Me.Detail1)
Me.Sections.Add(Me.GroupFooter1)
Me.Sections.Add(Me.PageFooter1)
Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font" &
            "-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" &
            "lic", "Heading2", "Normal"))
Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.lblCriteria, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.lblCountyName, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.lblDate, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtGrantor, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtGrantee, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtConsideration, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtLegal, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtBookPage, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.BookPageReportLabel, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

End Sub
    Friend WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents BookPageReportLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents txtGrantor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtGrantee As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtConsideration As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtLegal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtBookPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents subGrantors As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private WithEvents subGrantees As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents SubLegals As GrapeCity.ActiveReports.SectionReportModel.SubReport
End Class
End Namespace
