Namespace BrateNo.Reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition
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
    Private WithEvents DetailCPLInfo As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.CurrentDateLabel = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.CountyLabel = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.LabelMessage = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.DetailCPLInfo = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.TextBoxFirstName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBoxLastName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBoxExpirationDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBoxIssueDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBoxDocumentNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBoxPermitNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBoxInstrumentName = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.Picture = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.txtPage = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.txtPageOf = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.GroupHeaderInstrumentType = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxExpirationDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxIssueDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxDocumentNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxPermitNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxInstrumentName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.CurrentDateLabel, Me.CountyLabel, Me.LabelMessage, Me.Line2})
        Me.PageHeader1.Height = 0.9583337!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Label3
        '
        Me.Label3.Height = 0.30225!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 12.5pt; font-weight: bold; text-align: left"
        Me.Label3.Text = "Instrument Types Without Report Definitions"
        Me.Label3.Top = 0!
        Me.Label3.Width = 4.094!
        '
        'CurrentDateLabel
        '
        Me.CurrentDateLabel.Height = 0.1875!
        Me.CurrentDateLabel.HyperLink = Nothing
        Me.CurrentDateLabel.Left = 4.219!
        Me.CurrentDateLabel.Name = "CurrentDateLabel"
        Me.CurrentDateLabel.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.CurrentDateLabel.Text = "Current Date"
        Me.CurrentDateLabel.Top = 0.1875!
        Me.CurrentDateLabel.Width = 2.2815!
        '
        'CountyLabel
        '
        Me.CountyLabel.Height = 0.1875!
        Me.CountyLabel.HyperLink = Nothing
        Me.CountyLabel.Left = 4.219!
        Me.CountyLabel.Name = "CountyLabel"
        Me.CountyLabel.Style = "font-family: Tahoma; font-size: 9.75pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.CountyLabel.Text = "County"
        Me.CountyLabel.Top = 0!
        Me.CountyLabel.Width = 2.280999!
        '
        'LabelMessage
        '
        Me.LabelMessage.Height = 0.2!
        Me.LabelMessage.HyperLink = Nothing
        Me.LabelMessage.Left = 0.071!
        Me.LabelMessage.Name = "LabelMessage"
        Me.LabelMessage.Style = "font-size: 11pt; font-weight: bold"
        Me.LabelMessage.Text = "User Message"
        Me.LabelMessage.Top = 0.521!
        Me.LabelMessage.Width = 6.356!
        '
        'Line2
        '
        Me.Line2.Height = 0!
        Me.Line2.Left = 0!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.823!
        Me.Line2.Width = 6.5!
        Me.Line2.X1 = 0!
        Me.Line2.X2 = 6.5!
        Me.Line2.Y1 = 0.823!
        Me.Line2.Y2 = 0.823!
        '
        'Label2
        '
        Me.Label2.Height = 0.2!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 4.375!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 8pt; font-weight: bold"
        Me.Label2.Text = "First Name"
        Me.Label2.Top = 0.25!
        Me.Label2.Width = 1.0!
        '
        'Label4
        '
        Me.Label4.Height = 0.2!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 5.407!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 8pt; font-weight: bold"
        Me.Label4.Text = "Last Name"
        Me.Label4.Top = 0.25!
        Me.Label4.Width = 1.02!
        '
        'DetailCPLInfo
        '
        Me.DetailCPLInfo.ColumnSpacing = 0!
        Me.DetailCPLInfo.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBoxFirstName, Me.TextBoxLastName, Me.TextBoxExpirationDate, Me.TextBoxIssueDate, Me.TextBoxDocumentNumber, Me.TextBoxPermitNumber})
        Me.DetailCPLInfo.Height = 0.24!
        Me.DetailCPLInfo.Name = "DetailCPLInfo"
        '
        'TextBoxFirstName
        '
        Me.TextBoxFirstName.DataField = "FirstName"
        Me.TextBoxFirstName.Height = 0.2!
        Me.TextBoxFirstName.Left = 4.375!
        Me.TextBoxFirstName.Name = "TextBoxFirstName"
        Me.TextBoxFirstName.Text = "First Name"
        Me.TextBoxFirstName.Top = 0!
        Me.TextBoxFirstName.Width = 1.0!
        '
        'TextBoxLastName
        '
        Me.TextBoxLastName.DataField = "LastName"
        Me.TextBoxLastName.Height = 0.2!
        Me.TextBoxLastName.Left = 5.427!
        Me.TextBoxLastName.Name = "TextBoxLastName"
        Me.TextBoxLastName.Text = "Last Name"
        Me.TextBoxLastName.Top = 0!
        Me.TextBoxLastName.Width = 1.0!
        '
        'TextBoxExpirationDate
        '
        Me.TextBoxExpirationDate.DataField = "ExpirationDate"
        Me.TextBoxExpirationDate.Height = 0.2!
        Me.TextBoxExpirationDate.Left = 0.271!
        Me.TextBoxExpirationDate.Name = "TextBoxExpirationDate"
        Me.TextBoxExpirationDate.Text = "Expiration Date"
        Me.TextBoxExpirationDate.Top = 0!
        Me.TextBoxExpirationDate.Width = 0.8!
        '
        'TextBoxIssueDate
        '
        Me.TextBoxIssueDate.DataField = "IssueDate"
        Me.TextBoxIssueDate.Height = 0.2!
        Me.TextBoxIssueDate.Left = 1.126!
        Me.TextBoxIssueDate.Name = "TextBoxIssueDate"
        Me.TextBoxIssueDate.Text = "Issue Date"
        Me.TextBoxIssueDate.Top = 0!
        Me.TextBoxIssueDate.Width = 0.8!
        '
        'TextBoxDocumentNumber
        '
        Me.TextBoxDocumentNumber.DataField = "DocumentNumber"
        Me.TextBoxDocumentNumber.Height = 0.2!
        Me.TextBoxDocumentNumber.Left = 2.0!
        Me.TextBoxDocumentNumber.Name = "TextBoxDocumentNumber"
        Me.TextBoxDocumentNumber.Text = "Document Number"
        Me.TextBoxDocumentNumber.Top = 0!
        Me.TextBoxDocumentNumber.Width = 1.26!
        '
        'TextBoxPermitNumber
        '
        Me.TextBoxPermitNumber.DataField = "PermitNumber"
        Me.TextBoxPermitNumber.Height = 0.2!
        Me.TextBoxPermitNumber.Left = 3.313!
        Me.TextBoxPermitNumber.Name = "TextBoxPermitNumber"
        Me.TextBoxPermitNumber.Text = "Permit Number"
        Me.TextBoxPermitNumber.Top = 0!
        Me.TextBoxPermitNumber.Width = 1.0!
        '
        'TextBoxInstrumentName
        '
        Me.TextBoxInstrumentName.DataField = "InstrumentName"
        Me.TextBoxInstrumentName.Height = 0.2!
        Me.TextBoxInstrumentName.Left = 0.094!
        Me.TextBoxInstrumentName.Name = "TextBoxInstrumentName"
        Me.TextBoxInstrumentName.Style = "font-size: 10pt; font-weight: bold"
        Me.TextBoxInstrumentName.Text = "Instrument Name"
        Me.TextBoxInstrumentName.Top = 0!
        Me.TextBoxInstrumentName.Width = 6.229001!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Picture, Me.txtPage, Me.txtPageCount, Me.txtPageOf})
        Me.PageFooter1.Height = 0.4895834!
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
        Me.Picture.Top = 0!
        Me.Picture.Width = 2.0!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.2!
        Me.txtPage.Left = 2.0835!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPage.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtPage.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.07300001!
        Me.txtPage.Visible = False
        Me.txtPage.Width = 0.375!
        '
        'txtPageCount
        '
        Me.txtPageCount.Height = 0.2!
        Me.txtPageCount.Left = 2.521!
        Me.txtPageCount.Name = "txtPageCount"
        Me.txtPageCount.Style = "font-family: Tahoma; font-size: 9.75pt; ddo-char-set: 0"
        Me.txtPageCount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.PageCount
        Me.txtPageCount.Text = Nothing
        Me.txtPageCount.Top = 0.07300001!
        Me.txtPageCount.Visible = False
        Me.txtPageCount.Width = 0.375!
        '
        'txtPageOf
        '
        Me.txtPageOf.Height = 0.2!
        Me.txtPageOf.Left = 4.812!
        Me.txtPageOf.Name = "txtPageOf"
        Me.txtPageOf.Style = "font-family: Tahoma; font-size: 9.75pt; text-align: right; ddo-char-set: 0"
        Me.txtPageOf.Text = Nothing
        Me.txtPageOf.Top = 0.125!
        Me.txtPageOf.Width = 1.6875!
        '
        'GroupHeaderInstrumentType
        '
        Me.GroupHeaderInstrumentType.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBoxInstrumentName, Me.Label7, Me.Label5, Me.Label6, Me.Label8, Me.Label2, Me.Label4, Me.Line3})
        Me.GroupHeaderInstrumentType.DataField = "InstrumentName"
        Me.GroupHeaderInstrumentType.Height = 0.5104167!
        Me.GroupHeaderInstrumentType.Name = "GroupHeaderInstrumentType"
        '
        'Label7
        '
        Me.Label7.Height = 0.2!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.271!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 8pt; font-weight: bold"
        Me.Label7.Text = "Exp Date"
        Me.Label7.Top = 0.25!
        Me.Label7.Width = 0.8!
        '
        'Label5
        '
        Me.Label5.Height = 0.2!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 1.126!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 8pt; font-weight: bold"
        Me.Label5.Text = "Issue Date"
        Me.Label5.Top = 0.25!
        Me.Label5.Width = 0.8!
        '
        'Label6
        '
        Me.Label6.Height = 0.2!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 2.0!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 8pt; font-weight: bold"
        Me.Label6.Text = "Document Number"
        Me.Label6.Top = 0.25!
        Me.Label6.Width = 1.26!
        '
        'Label8
        '
        Me.Label8.Height = 0.2!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 3.313!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 8pt; font-weight: bold"
        Me.Label8.Text = "Permit Number"
        Me.Label8.Top = 0.25!
        Me.Label8.Width = 1.0!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line1})
        Me.GroupFooter1.Height = 0.1354167!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.08400001!
        Me.Line1.Width = 6.5!
        Me.Line1.X1 = 0!
        Me.Line1.X2 = 6.5!
        Me.Line1.Y1 = 0.08400001!
        Me.Line1.Y2 = 0.08400001!
        '
        'Line3
        '
        Me.Line3.Height = 0!
        Me.Line3.Left = 0!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.45!
        Me.Line3.Width = 6.5!
        Me.Line3.X1 = 0!
        Me.Line3.X2 = 6.5!
        Me.Line3.Y1 = 0.45!
        Me.Line3.Y2 = 0.45!
        '
        'InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeaderInstrumentType)
        Me.Sections.Add(Me.DetailCPLInfo)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CurrentDateLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CountyLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxExpirationDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxIssueDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxDocumentNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxPermitNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxInstrumentName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Picture As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents txtPage As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents txtPageOf As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBoxInstrumentName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents GroupHeaderInstrumentType As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents TextBoxFirstName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBoxLastName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBoxExpirationDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBoxIssueDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBoxDocumentNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBoxPermitNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents CurrentDateLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents CountyLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelMessage As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
End Class
End Namespace
