Namespace BrateNo
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DealersTitleReport
  Inherits GrapeCity.ActiveReports.SectionReport

  'Report overrides dispose to clean up the component list.
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the ActiveReports Designer
  Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader

  Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail

  Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter

  'NOTE: The following procedure is required by the ActiveReports Designer
  'It can be modified using the ActiveReports Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DealersTitleReport))
    Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
    Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.lblCountyName = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.lblDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.lblCriteria = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
    Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.TextBox8 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
    Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture()
    Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
    Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
    Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.Label9 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
    Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
    Me.TextBox7 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
    CType(Me.Label3,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.lblCountyName,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.lblDate,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.lblCriteria,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label1,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox1,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox6,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox5,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox8,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.txtPageOf,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.txtPage,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.txtPageCount,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Picture,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label4,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label5,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label7,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label2,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label6,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label9,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.Label8,System.ComponentModel.ISupportInitialize).BeginInit
    CType(Me.TextBox7,System.ComponentModel.ISupportInitialize).BeginInit
    '
    'PageHeader1
    '
    Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.lblCountyName, Me.lblDate, Me.lblCriteria, Me.Line})
    Me.PageHeader1.Height = 0.7400833!
    Me.PageHeader1.Name = "PageHeader1"
    '
    'Label3
    '
    Me.Label3.Height = 0.30225!
    Me.Label3.HyperLink = Nothing
    Me.Label3.Left = 0.0!
    Me.Label3.Name = "Label3"
    Me.Label3.Style = "font-family: Tahoma; font-size: 14.25pt; font-weight: bold; text-align: left"
    Me.Label3.Text = "Dealer's Title Index Report"
    Me.Label3.Top = 0.0!
    Me.Label3.Width = 4.562!
    '
    'lblCountyName
    '
    Me.lblCountyName.Height = 0.1875!
    Me.lblCountyName.HyperLink = Nothing
    Me.lblCountyName.Left = 4.875!
    Me.lblCountyName.Name = "lblCountyName"
    Me.lblCountyName.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
    Me.lblCountyName.Text = ""
    Me.lblCountyName.Top = 0.06!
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
    Me.lblDate.Top = 0.2475!
    Me.lblDate.Width = 2.5625!
    '
    'lblCriteria
    '
    Me.lblCriteria.Height = 0.1875!
    Me.lblCriteria.HyperLink = Nothing
    Me.lblCriteria.Left = 0.0!
    Me.lblCriteria.Name = "lblCriteria"
    Me.lblCriteria.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
    Me.lblCriteria.Text = ""
    Me.lblCriteria.Top = 0.247!
    Me.lblCriteria.Width = 4.5625!
    '
    'Line
    '
    Me.Line.Height = 0.0!
    Me.Line.Left = 0.0!
    Me.Line.LineColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer), CType(CType(128,Byte),Integer))
    Me.Line.LineWeight = 4.0!
    Me.Line.Name = "Line"
    Me.Line.Top = 0.687!
    Me.Line.Width = 7.447001!
    Me.Line.X1 = 0.0!
    Me.Line.X2 = 7.447001!
    Me.Line.Y1 = 0.687!
    Me.Line.Y2 = 0.687!
    '
    'Label1
    '
    Me.Label1.Height = 0.1979167!
    Me.Label1.HyperLink = Nothing
    Me.Label1.Left = 1.825!
    Me.Label1.Name = "Label1"
    Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
    Me.Label1.Text = "Title #"
    Me.Label1.Top = 0.0!
    Me.Label1.Width = 0.833!
    '
    'Detail1
    '
    Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1, Me.TextBox3, Me.TextBox4, Me.TextBox6, Me.TextBox2, Me.TextBox5, Me.TextBox8})
    Me.Detail1.Height = 0.1979167!
    Me.Detail1.Name = "Detail1"
    '
    'TextBox1
    '
    Me.TextBox1.DataField = "Number"
    Me.TextBox1.Height = 0.1979167!
    Me.TextBox1.Left = 1.825!
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt"
    Me.TextBox1.Text = Nothing
    Me.TextBox1.Top = 0.0!
    Me.TextBox1.Width = 0.8849999!
    '
    'TextBox3
    '
    Me.TextBox3.DataField = "Make1"
    Me.TextBox3.Height = 0.1979167!
    Me.TextBox3.Left = 4.865!
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt"
    Me.TextBox3.Text = Nothing
    Me.TextBox3.Top = 0.0!
    Me.TextBox3.Width = 0.5!
    '
    'TextBox4
    '
    Me.TextBox4.DataField = "VIN"
    Me.TextBox4.Height = 0.1979167!
    Me.TextBox4.Left = 5.99!
    Me.TextBox4.Name = "TextBox4"
    Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt"
    Me.TextBox4.Text = Nothing
    Me.TextBox4.Top = 0.0!
    Me.TextBox4.Width = 1.447!
    '
    'TextBox6
    '
    Me.TextBox6.DataField = "Year"
    Me.TextBox6.Height = 0.1979167!
    Me.TextBox6.Left = 4.319!
    Me.TextBox6.Name = "TextBox6"
    Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt"
    Me.TextBox6.Text = Nothing
    Me.TextBox6.Top = 0.0!
    Me.TextBox6.Width = 0.4660006!
    '
    'TextBox2
    '
    Me.TextBox2.DataField = "Body"
    Me.TextBox2.Height = 0.1979167!
    Me.TextBox2.Left = 5.43!
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt"
    Me.TextBox2.Text = Nothing
    Me.TextBox2.Top = 0.0!
    Me.TextBox2.Width = 0.5!
    '
    'TextBox5
    '
    Me.TextBox5.DataField = "IssueDate"
    Me.TextBox5.Height = 0.1979167!
    Me.TextBox5.Left = 2.782!
    Me.TextBox5.Name = "TextBox5"
    Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt"
    Me.TextBox5.Text = Nothing
    Me.TextBox5.Top = 0.0!
    Me.TextBox5.Width = 1.469!
    '
    'TextBox8
    '
    Me.TextBox8.DataField = "OwnerName"
    Me.TextBox8.Height = 0.1979167!
    Me.TextBox8.Left = 0.0!
    Me.TextBox8.Name = "TextBox8"
    Me.TextBox8.Style = "font-family: Tahoma; font-size: 8.25pt"
    Me.TextBox8.Text = Nothing
    Me.TextBox8.Top = 0.0!
    Me.TextBox8.Width = 1.76!
    '
    'PageFooter1
    '
    Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPageOf, Me.txtPage, Me.txtPageCount, Me.Picture})
    Me.PageFooter1.Height = 0.46875!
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
    Me.txtPage.Visible = false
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
    Me.txtPageCount.Visible = false
    Me.txtPageCount.Width = 0.375!
    '
    'Picture
    '
    Me.Picture.Height = 0.4375!
    Me.Picture.HyperLink = Nothing
    Me.Picture.ImageData = CType(resources.GetObject("Picture.ImageData"),System.IO.Stream)
    Me.Picture.Left = 0!
    Me.Picture.LineColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer))
    Me.Picture.Name = "Picture"
    Me.Picture.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
    Me.Picture.Top = 0!
    Me.Picture.Width = 2!
    '
    'GroupHeader1
    '
    Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label4, Me.Label5, Me.Label7, Me.Line1, Me.Label2, Me.Label6, Me.Label9})
    Me.GroupHeader1.Height = 0.2189167!
    Me.GroupHeader1.Name = "GroupHeader1"
    Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
    '
    'Label4
    '
    Me.Label4.Height = 0.1979167!
    Me.Label4.HyperLink = Nothing
    Me.Label4.Left = 4.865!
    Me.Label4.Name = "Label4"
    Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
    Me.Label4.Text = "Make"
    Me.Label4.Top = 0.0!
    Me.Label4.Width = 0.4999998!
    '
    'Label5
    '
    Me.Label5.Height = 0.1979167!
    Me.Label5.HyperLink = Nothing
    Me.Label5.Left = 5.99!
    Me.Label5.Name = "Label5"
    Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
    Me.Label5.Text = "VIN"
    Me.Label5.Top = 0.0!
    Me.Label5.Width = 0.4690003!
    '
    'Label7
    '
    Me.Label7.Height = 0.1979167!
    Me.Label7.HyperLink = Nothing
    Me.Label7.Left = 4.319!
    Me.Label7.Name = "Label7"
    Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
    Me.Label7.Text = "Year"
    Me.Label7.Top = 0.0!
    Me.Label7.Width = 0.4660003!
    '
    'Line1
    '
    Me.Line1.Height = 0.0!
    Me.Line1.Left = 0.05299997!
    Me.Line1.LineWeight = 1.0!
    Me.Line1.Name = "Line1"
    Me.Line1.Top = 0.198!
    Me.Line1.Width = 7.447001!
    Me.Line1.X1 = 0.05299997!
    Me.Line1.X2 = 7.500001!
    Me.Line1.Y1 = 0.198!
    Me.Line1.Y2 = 0.198!
    '
    'Label2
    '
    Me.Label2.Height = 0.1979167!
    Me.Label2.HyperLink = Nothing
    Me.Label2.Left = 5.43!
    Me.Label2.Name = "Label2"
    Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
    Me.Label2.Text = "Body"
    Me.Label2.Top = 0.0!
    Me.Label2.Width = 0.4999997!
    '
    'Label6
    '
    Me.Label6.Height = 0.1979167!
    Me.Label6.HyperLink = Nothing
    Me.Label6.Left = 2.782!
    Me.Label6.Name = "Label6"
    Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
    Me.Label6.Text = "Issue Date"
    Me.Label6.Top = 0.0!
    Me.Label6.Width = 1.469!
    '
    'Label9
    '
    Me.Label9.Height = 0.1979167!
    Me.Label9.HyperLink = Nothing
    Me.Label9.Left = 0.0!
    Me.Label9.Name = "Label9"
    Me.Label9.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold"
    Me.Label9.Text = "Grantor"
    Me.Label9.Top = 0.0!
    Me.Label9.Width = 0.833!
    '
    'GroupFooter1
    '
    Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label8, Me.TextBox7})
    Me.GroupFooter1.Height = 0.1979167!
    Me.GroupFooter1.Name = "GroupFooter1"
    '
    'Label8
    '
    Me.Label8.Height = 0.1979167!
    Me.Label8.HyperLink = Nothing
    Me.Label8.Left = 4.969!
    Me.Label8.Name = "Label8"
    Me.Label8.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right"
    Me.Label8.Text = "Number of Titles:"
    Me.Label8.Top = 0.0!
    Me.Label8.Width = 1.791!
    '
    'TextBox7
    '
    Me.TextBox7.DataField = "Number"
    Me.TextBox7.Height = 0.1979167!
    Me.TextBox7.Left = 6.874001!
    Me.TextBox7.Name = "TextBox7"
    Me.TextBox7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: normal; text-align: right"
    Me.TextBox7.SummaryFunc = GrapeCity.ActiveReports.SectionReportModel.SummaryFunc.Count
    Me.TextBox7.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
    Me.TextBox7.Text = Nothing
    Me.TextBox7.Top = 0.0!
    Me.TextBox7.Width = 0.5629997!
    '
    'DealersTitleReport
    '
    Me.PageSettings.Margins.Bottom = 0.5!
    Me.MasterReport = false
    Me.PageSettings.Margins.Left = 0.5!
    Me.PageSettings.Margins.Right = 0.5!
    Me.PageSettings.Margins.Top = 0.5!
    Me.PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Portrait
    Me.PageSettings.PaperHeight = 11.0!
    Me.PageSettings.PaperWidth = 8.5!
    Me.PrintWidth = 7.500001!
    Me.Sections.Add(Me.PageHeader1)
    Me.Sections.Add(Me.GroupHeader1)
    Me.Sections.Add(Me.Detail1)
    Me.Sections.Add(Me.GroupFooter1)
    Me.Sections.Add(Me.PageFooter1)
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
    Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
    CType(Me.Label3,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.lblCountyName,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.lblDate,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.lblCriteria,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label1,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox1,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox3,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox4,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox6,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox2,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox5,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox8,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.txtPageOf,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.txtPage,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.txtPageCount,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Picture,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label4,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label5,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label7,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label2,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label6,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label9,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.Label8,System.ComponentModel.ISupportInitialize).EndInit
    CType(Me.TextBox7,System.ComponentModel.ISupportInitialize).EndInit

End Sub

  Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
  Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
  Private WithEvents TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents lblCountyName As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents lblDate As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents lblCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
  Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
  Private WithEvents TextBox7 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents TextBox8 As GrapeCity.ActiveReports.SectionReportModel.TextBox
  Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label9 As GrapeCity.ActiveReports.SectionReportModel.Label
  Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
