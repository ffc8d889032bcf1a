Namespace BrateNo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptSubFNRAccountAccruals
    Inherits GrapeCity.ActiveReports.SectionReport

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter

    'Required by the Active Reports Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptSubFNRAccountAccruals))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.txtName = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtAcctNum = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPaid = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtPOA = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxAdjusted = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtGrandTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalPaid = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtTotalPOA = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.TextBoxAdjustedTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcctNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPaid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPOA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxAdjusted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPaid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTotalPOA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxAdjustedTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtName, Me.txtAcctNum, Me.txtTotal, Me.txtPaid, Me.txtPOA, Me.TextBoxAdjusted})
        Me.Detail1.Height = 0.188!
        Me.Detail1.Name = "Detail1"
        '
        'txtName
        '
        Me.txtName.DataField = "Name"
        Me.txtName.Height = 0.1875!
        Me.txtName.Left = 1.5!
        Me.txtName.Name = "txtName"
        Me.txtName.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtName.Text = Nothing
        Me.txtName.Top = 0!
        Me.txtName.Width = 2.026!
        '
        'txtAcctNum
        '
        Me.txtAcctNum.DataField = "AccountNumber"
        Me.txtAcctNum.Height = 0.1875!
        Me.txtAcctNum.Left = 0!
        Me.txtAcctNum.Name = "txtAcctNum"
        Me.txtAcctNum.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.txtAcctNum.Text = Nothing
        Me.txtAcctNum.Top = 0!
        Me.txtAcctNum.Width = 1.438!
        '
        'txtTotal
        '
        Me.txtTotal.DataField = "Total"
        Me.txtTotal.Height = 0.188!
        Me.txtTotal.Left = 3.556!
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.OutputFormat = resources.GetString("txtTotal.OutputFormat")
        Me.txtTotal.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtTotal.Text = Nothing
        Me.txtTotal.Top = 0!
        Me.txtTotal.Width = 0.782!
        '
        'txtPaid
        '
        Me.txtPaid.DataField = "RecPaid"
        Me.txtPaid.Height = 0.188!
        Me.txtPaid.Left = 4.548!
        Me.txtPaid.Name = "txtPaid"
        Me.txtPaid.OutputFormat = resources.GetString("txtPaid.OutputFormat")
        Me.txtPaid.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtPaid.Text = Nothing
        Me.txtPaid.Top = 0!
        Me.txtPaid.Width = 0.782!
        '
        'txtPOA
        '
        Me.txtPOA.DataField = "POAApp"
        Me.txtPOA.Height = 0.188!
        Me.txtPOA.Left = 5.6955!
        Me.txtPOA.Name = "txtPOA"
        Me.txtPOA.OutputFormat = resources.GetString("txtPOA.OutputFormat")
        Me.txtPOA.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.txtPOA.Text = Nothing
        Me.txtPOA.Top = 0!
        Me.txtPOA.Width = 0.782!
        '
        'TextBoxAdjusted
        '
        Me.TextBoxAdjusted.DataField = "Adjusted"
        Me.TextBoxAdjusted.Height = 0.188!
        Me.TextBoxAdjusted.Left = 6.405!
        Me.TextBoxAdjusted.Name = "TextBoxAdjusted"
        Me.TextBoxAdjusted.OutputFormat = resources.GetString("TextBoxAdjusted.OutputFormat")
        Me.TextBoxAdjusted.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBoxAdjusted.Text = "Adjusted"
        Me.TextBoxAdjusted.Top = 0!
        Me.TextBoxAdjusted.Width = 0.7819999!
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label1, Me.Label2, Me.Label3, Me.Label5})
        Me.GroupHeader1.Height = 0.1875!
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.RepeatStyle = GrapeCity.ActiveReports.SectionReportModel.RepeatStyle.OnPage
        '
        'Label1
        '
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.5255!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label1.Text = "Total Received"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.8125!
        '
        'Label2
        '
        Me.Label2.Height = 0.1875!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 4.5175!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label2.Text = "Paid on Receipt"
        Me.Label2.Top = 0!
        Me.Label2.Width = 0.8125!
        '
        'Label3
        '
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 5.54!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Tahoma; font-size: 8.25pt; ddo-char-set: 0"
        Me.Label3.Text = "Applied from POA"
        Me.Label3.Top = 0!
        Me.Label3.Width = 0.9375!
        '
        'Label5
        '
        Me.Label5.Height = 0.1875!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 6.645!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.Label5.Text = "Adjusted"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.5415001!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label4, Me.txtGrandTotal, Me.txtTotalPaid, Me.txtTotalPOA, Me.TextBoxAdjustedTotal})
        Me.GroupFooter1.Height = 0.188!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label4
        '
        Me.Label4.Height = 0.188!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 1.104!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.Label4.Text = "Total:"
        Me.Label4.Top = 0!
        Me.Label4.Width = 2.422!
        '
        'txtGrandTotal
        '
        Me.txtGrandTotal.DataField = "Total"
        Me.txtGrandTotal.Height = 0.188!
        Me.txtGrandTotal.Left = 3.556!
        Me.txtGrandTotal.Name = "txtGrandTotal"
        Me.txtGrandTotal.OutputFormat = resources.GetString("txtGrandTotal.OutputFormat")
        Me.txtGrandTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.txtGrandTotal.SummaryGroup = "GroupHeader1"
        Me.txtGrandTotal.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtGrandTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtGrandTotal.Text = Nothing
        Me.txtGrandTotal.Top = 0!
        Me.txtGrandTotal.Width = 0.782!
        '
        'txtTotalPaid
        '
        Me.txtTotalPaid.DataField = "RecPaid"
        Me.txtTotalPaid.Height = 0.188!
        Me.txtTotalPaid.Left = 4.548!
        Me.txtTotalPaid.Name = "txtTotalPaid"
        Me.txtTotalPaid.OutputFormat = resources.GetString("txtTotalPaid.OutputFormat")
        Me.txtTotalPaid.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.txtTotalPaid.SummaryGroup = "GroupHeader1"
        Me.txtTotalPaid.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtTotalPaid.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtTotalPaid.Text = Nothing
        Me.txtTotalPaid.Top = 0!
        Me.txtTotalPaid.Width = 0.782!
        '
        'txtTotalPOA
        '
        Me.txtTotalPOA.DataField = "POAApp"
        Me.txtTotalPOA.Height = 0.188!
        Me.txtTotalPOA.Left = 5.6955!
        Me.txtTotalPOA.Name = "txtTotalPOA"
        Me.txtTotalPOA.OutputFormat = resources.GetString("txtTotalPOA.OutputFormat")
        Me.txtTotalPOA.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo-" &
    "char-set: 0"
        Me.txtTotalPOA.SummaryGroup = "GroupHeader1"
        Me.txtTotalPOA.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtTotalPOA.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtTotalPOA.Text = Nothing
        Me.txtTotalPOA.Top = 0!
        Me.txtTotalPOA.Width = 0.782!
        '
        'TextBoxAdjustedTotal
        '
        Me.TextBoxAdjustedTotal.DataField = "Adjusted"
        Me.TextBoxAdjustedTotal.Height = 0.188!
        Me.TextBoxAdjustedTotal.Left = 6.405!
        Me.TextBoxAdjustedTotal.Name = "TextBoxAdjustedTotal"
        Me.TextBoxAdjustedTotal.OutputFormat = resources.GetString("TextBoxAdjustedTotal.OutputFormat")
        Me.TextBoxAdjustedTotal.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; ddo" &
    "-char-set: 0"
        Me.TextBoxAdjustedTotal.SummaryGroup = "GroupHeader1"
        Me.TextBoxAdjustedTotal.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.TextBoxAdjustedTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBoxAdjustedTotal.Text = Nothing
        Me.TextBoxAdjustedTotal.Top = 0!
        Me.TextBoxAdjustedTotal.Width = 0.7819999!
        '
        'rptSubFNRAccountAccruals
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.MasterReport = False
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.364583!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-siz" &
            "e: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcctNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPaid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPOA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxAdjusted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPaid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTotalPOA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxAdjustedTotal, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Friend WithEvents txtName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAcctNum As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtPaid As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents txtPOA As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents txtGrandTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtTotalPaid As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtTotalPOA As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents TextBoxAdjusted As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Label5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents TextBoxAdjustedTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
End Namespace
