Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptSubCustUnpaid
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label7 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label8 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label6 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Text1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox2 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox3 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox4 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox6 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private TextBox5 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtMemo As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents lblMemo As GrapeCity.ActiveReports.SectionReportModel.Label
    Private txtTotalDue As GrapeCity.ActiveReports.SectionReportModel.TextBox

    Private Sub InitializeComponent()
        Dim resources As New System.Resources.ResourceManager(GetType(rptSubCustUnpaid))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.Text1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox2 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox3 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox4 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox6 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBox5 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtMemo = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.lblMemo = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label7 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label8 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Label6 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.txtTotalDue = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalDue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0F
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Text1, Me.TextBox, Me.TextBox1, Me.TextBox2, Me.TextBox3, Me.TextBox4, Me.TextBox6, Me.TextBox5, Me.txtMemo, Me.lblMemo})
        Me.Detail.Height = 0.375F
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'Text1
        '
        Me.Text1.CanShrink = True
        Me.Text1.DataField = "ReceiptNumber"
        Me.Text1.Height = 0.15625F
        Me.Text1.Left = 0.0F
        Me.Text1.Name = "Text1"
        Me.Text1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.Text1.Text = Nothing
        Me.Text1.Top = 0.0F
        Me.Text1.Width = 0.75F
        '
        'TextBox
        '
        Me.TextBox.CanShrink = True
        Me.TextBox.DataField = "DocNumber"
        Me.TextBox.Height = 0.15625F
        Me.TextBox.Left = 1.4375F
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox.Text = Nothing
        Me.TextBox.Top = 0.0F
        Me.TextBox.Width = 0.8125F
        '
        'TextBox1
        '
        Me.TextBox1.CanShrink = True
        Me.TextBox1.DataField = "ReceiptDate"
        Me.TextBox1.Height = 0.15625F
        Me.TextBox1.Left = 0.75F
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.0F
        Me.TextBox1.Width = 0.6875F
        '
        'TextBox2
        '
        Me.TextBox2.CanShrink = True
        Me.TextBox2.DataField = "Instrument"
        Me.TextBox2.Height = 0.15625F
        Me.TextBox2.Left = 2.25F
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox2.Text = Nothing
        Me.TextBox2.Top = 0.0F
        Me.TextBox2.Width = 0.9375F
        '
        'TextBox3
        '
        Me.TextBox3.CanShrink = True
        Me.TextBox3.DataField = "Grantor"
        Me.TextBox3.Height = 0.15625F
        Me.TextBox3.Left = 3.1875F
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox3.Text = Nothing
        Me.TextBox3.Top = 0.0F
        Me.TextBox3.Width = 1.25F
        '
        'TextBox4
        '
        Me.TextBox4.CanShrink = True
        Me.TextBox4.DataField = "Grantee"
        Me.TextBox4.Height = 0.15625F
        Me.TextBox4.Left = 4.4375F
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.TextBox4.Text = Nothing
        Me.TextBox4.Top = 0.0F
        Me.TextBox4.Width = 1.25F
        '
        'TextBox6
        '
        Me.TextBox6.CanShrink = True
        Me.TextBox6.DataField = "Due"
        Me.TextBox6.Height = 0.15625F
        Me.TextBox6.Left = 6.5625F
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.OutputFormat = resources.GetString("TextBox6.OutputFormat")
        Me.TextBox6.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox6.Text = Nothing
        Me.TextBox6.Top = 0.0F
        Me.TextBox6.Width = 0.6875F
        '
        'TextBox5
        '
        Me.TextBox5.CanShrink = True
        Me.TextBox5.DataField = "Total"
        Me.TextBox5.Height = 0.15625F
        Me.TextBox5.Left = 5.8125F
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OutputFormat = resources.GetString("TextBox5.OutputFormat")
        Me.TextBox5.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBox5.Text = Nothing
        Me.TextBox5.Top = 0.0F
        Me.TextBox5.Width = 0.6875F
        '
        'txtMemo
        '
        Me.txtMemo.CanShrink = True
        Me.txtMemo.DataField = "Memo"
        Me.txtMemo.Height = 0.1875F
        Me.txtMemo.Left = 0.75F
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtMemo.Text = Nothing
        Me.txtMemo.Top = 0.1875F
        Me.txtMemo.Visible = False
        Me.txtMemo.Width = 5.125F
        '
        'lblMemo
        '
        Me.lblMemo.Height = 0.1875F
        Me.lblMemo.HyperLink = Nothing
        Me.lblMemo.Left = 0.25F
        Me.lblMemo.Name = "lblMemo"
        Me.lblMemo.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.lblMemo.Text = "Memo:"
        Me.lblMemo.Top = 0.1875F
        Me.lblMemo.Visible = False
        Me.lblMemo.Width = 0.5F
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0F
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0.0F
        Me.PageFooter.Name = "PageFooter"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label3, Me.Label, Me.Label1, Me.Label2, Me.Label4, Me.Label5, Me.Label7, Me.Label8, Me.Line, Me.Label6})
        Me.GroupHeader1.Height = 0.5104167F
        Me.GroupHeader1.KeepTogether = True
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label3
        '
        Me.Label3.Height = 0.1875F
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 1.4375F
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label3.Text = "Doc #:"
        Me.Label3.Top = 0.3125F
        Me.Label3.Width = 0.6875F
        '
        'Label
        '
        Me.Label.Height = 0.1875F
        Me.Label.HyperLink = Nothing
        Me.Label.Left = 0.0F
        Me.Label.Name = "Label"
        Me.Label.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label.Text = "Receipt #:"
        Me.Label.Top = 0.3125F
        Me.Label.Width = 0.75F
        '
        'Label1
        '
        Me.Label1.Height = 0.1875F
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.75F
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label1.Text = "Date:"
        Me.Label1.Top = 0.3125F
        Me.Label1.Width = 0.6875F
        '
        'Label2
        '
        Me.Label2.Height = 0.1875F
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.25F
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label2.Text = "Type:"
        Me.Label2.Top = 0.3125F
        Me.Label2.Width = 0.875F
        '
        'Label4
        '
        Me.Label4.Height = 0.1875F
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 3.1875F
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label4.Text = "Grantor:"
        Me.Label4.Top = 0.3125F
        Me.Label4.Width = 1.25F
        '
        'Label5
        '
        Me.Label5.Height = 0.1875F
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 4.4375F
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label5.Text = "Grantee:"
        Me.Label5.Top = 0.3125F
        Me.Label5.Width = 1.25F
        '
        'Label7
        '
        Me.Label7.Height = 0.1875F
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 6.625F
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-char-set: 0"
        Me.Label7.Text = "Amt Due:"
        Me.Label7.Top = 0.3125F
        Me.Label7.Width = 0.625F
        '
        'Label8
        '
        Me.Label8.Height = 0.25F
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.0F
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-family: Tahoma; font-size: 11.25pt; font-weight: bold; ddo-char-set: 0"
        Me.Label8.Text = "Unpaid Items"
        Me.Label8.Top = 0.0F
        Me.Label8.Width = 1.125F
        '
        'Line
        '
        Me.Line.Height = 0.0F
        Me.Line.Left = 0.0F
        Me.Line.LineWeight = 1.0F
        Me.Line.Name = "Line"
        Me.Line.Top = 0.25F
        Me.Line.Width = 7.375F
        Me.Line.X1 = 0.0F
        Me.Line.X2 = 7.375F
        Me.Line.Y1 = 0.25F
        Me.Line.Y2 = 0.25F
        '
        'Label6
        '
        Me.Label6.Height = 0.1875F
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 5.8125F
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-char-set: 0"
        Me.Label6.Text = "Total Amt:"
        Me.Label6.Top = 0.3125F
        Me.Label6.Width = 0.6875F
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtTotalDue})
        Me.GroupFooter1.Height = 0.1666667F
        Me.GroupFooter1.KeepTogether = True
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'txtTotalDue
        '
        Me.txtTotalDue.CanShrink = True
        Me.txtTotalDue.DataField = "Due"
        Me.txtTotalDue.Height = 0.15625F
        Me.txtTotalDue.Left = 6.5625F
        Me.txtTotalDue.Name = "txtTotalDue"
        Me.txtTotalDue.OutputFormat = resources.GetString("txtTotalDue.OutputFormat")
        Me.txtTotalDue.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-char-set: 0"
        Me.txtTotalDue.SummaryGroup = "GroupHeader1"
        Me.txtTotalDue.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtTotalDue.Text = Nothing
        Me.txtTotalDue.Top = 0.0F
        Me.txtTotalDue.Width = 0.6875F
        '
        'rptSubCustUnpaid
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0F
        Me.PageSettings.PaperWidth = 8.5F
        Me.PrintWidth = 7.375F
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.Text1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalDue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
End Namespace
