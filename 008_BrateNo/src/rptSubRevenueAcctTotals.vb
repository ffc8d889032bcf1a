Imports GrapeCity.ActiveReports

Namespace BrateNo
''' <summary>
''' Designer-built subreport (MasterReport is False) meant for embedding in a larger report. Its
''' layout is edited in the ActiveReports designer.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class rptSubRevenueAcctTotals
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Builds a subreport that lists one row per account, showing the bound Number, Name and
    ''' SubTotal fields under a bold "Revenue Account Activity" heading and a grey rule, and ends
    ''' with a "Total:" line. The constructor runs InitializeComponent, which creates each control,
    ''' places it in its section, and then adds the sections in print order: page header, group
    ''' header, detail, group footer, page footer.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' No owned resources need releasing here; the base class disposes the report.
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptSubRevenueAcctTotals))
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.lblName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.txtSubTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtAcctNumber = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.txtGrandTotal = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Label13 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.lblGrandTotal = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAcctNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGrandTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGrandTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.lblName, Me.txtSubTotal, Me.txtAcctNumber})
        Me.Detail1.Height = 0.1979167!
        Me.Detail1.Name = "Detail1"
        '
        'PageHeader1
        '
        Me.PageHeader1.Height = 0.0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'PageFooter1
        '
        Me.PageFooter1.Height = 0.0!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'lblName
        '
        Me.lblName.Border.BottomColor = System.Drawing.Color.Black
        Me.lblName.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblName.Border.LeftColor = System.Drawing.Color.Black
        Me.lblName.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblName.Border.RightColor = System.Drawing.Color.Black
        Me.lblName.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblName.Border.TopColor = System.Drawing.Color.Black
        Me.lblName.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblName.DataField = "Name"
        Me.lblName.Height = 0.1875!
        Me.lblName.HyperLink = Nothing
        Me.lblName.Left = 2.1875!
        Me.lblName.MultiLine = False
        Me.lblName.Name = "lblName"
        Me.lblName.Style = "font-size: 8.25pt; font-family: Tahoma; white-space: nowrap; vertical-align: bottom" &
    "; "
        Me.lblName.Text = "Name"
        Me.lblName.Top = 0.0!
        Me.lblName.Width = 3.125!
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Border.BottomColor = System.Drawing.Color.Black
        Me.txtSubTotal.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubTotal.Border.LeftColor = System.Drawing.Color.Black
        Me.txtSubTotal.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubTotal.Border.RightColor = System.Drawing.Color.Black
        Me.txtSubTotal.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubTotal.Border.TopColor = System.Drawing.Color.Black
        Me.txtSubTotal.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtSubTotal.DataField = "SubTotal"
        Me.txtSubTotal.Height = 0.1979167!
        Me.txtSubTotal.Left = 6.125!
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.OutputFormat = resources.GetString("txtSubTotal.OutputFormat")
        Me.txtSubTotal.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; vertic" &
    "al-align: bottom; "
        Me.txtSubTotal.Text = "SubTotal"
        Me.txtSubTotal.Top = 0.0!
        Me.txtSubTotal.Width = 1.0!
        '
        'txtAcctNumber
        '
        Me.txtAcctNumber.Border.BottomColor = System.Drawing.Color.Black
        Me.txtAcctNumber.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAcctNumber.Border.LeftColor = System.Drawing.Color.Black
        Me.txtAcctNumber.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAcctNumber.Border.RightColor = System.Drawing.Color.Black
        Me.txtAcctNumber.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAcctNumber.Border.TopColor = System.Drawing.Color.Black
        Me.txtAcctNumber.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtAcctNumber.DataField = "Number"
        Me.txtAcctNumber.Height = 0.1875!
        Me.txtAcctNumber.Left = 0.0!
        Me.txtAcctNumber.Name = "txtAcctNumber"
        Me.txtAcctNumber.Style = "font-weight: normal; font-size: 8.25pt; font-family: Tahoma; vertical-align: bottom" &
    "; "
        Me.txtAcctNumber.Text = "Account Number"
        Me.txtAcctNumber.Top = 0.0!
        Me.txtAcctNumber.Width = 2.0!
        '
        'txtGrandTotal
        '
        Me.txtGrandTotal.Border.BottomColor = System.Drawing.Color.Black
        Me.txtGrandTotal.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrandTotal.Border.LeftColor = System.Drawing.Color.Black
        Me.txtGrandTotal.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrandTotal.Border.RightColor = System.Drawing.Color.Black
        Me.txtGrandTotal.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrandTotal.Border.TopColor = System.Drawing.Color.Black
        Me.txtGrandTotal.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtGrandTotal.DataField = "SubTotal"
        Me.txtGrandTotal.DistinctField = "SubTotal"
        Me.txtGrandTotal.Height = 0.1875!
        Me.txtGrandTotal.Left = 6.125!
        Me.txtGrandTotal.Name = "txtGrandTotal"
        Me.txtGrandTotal.OutputFormat = resources.GetString("txtGrandTotal.OutputFormat")
        Me.txtGrandTotal.Style = "ddo-char-set: 0; text-align: right; font-size: 8.25pt; font-family: Tahoma; vertic" &
    "al-align: bottom; "
        Me.txtGrandTotal.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.All
        Me.txtGrandTotal.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.txtGrandTotal.Text = "GrandTotal"
        Me.txtGrandTotal.Top = 0.0625!
        Me.txtGrandTotal.Width = 1.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label13, Me.Line6})
        Me.GroupHeader1.Height = 0.1979167!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtGrandTotal, Me.lblGrandTotal})
        Me.GroupFooter1.Height = 0.2604167!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label13
        '
        Me.Label13.Border.BottomColor = System.Drawing.Color.Black
        Me.Label13.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label13.Border.LeftColor = System.Drawing.Color.Black
        Me.Label13.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label13.Border.RightColor = System.Drawing.Color.Black
        Me.Label13.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label13.Border.TopColor = System.Drawing.Color.Black
        Me.Label13.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label13.Height = 0.1875!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 0.0!
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-weight: bold; font-family: Tahoma; "
        Me.Label13.Text = "Revenue Account Activity"
        Me.Label13.Top = 0.0!
        Me.Label13.Width = 1.875!
        '
        'Line6
        '
        Me.Line6.Border.BottomColor = System.Drawing.Color.Black
        Me.Line6.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.LeftColor = System.Drawing.Color.Black
        Me.Line6.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.RightColor = System.Drawing.Color.Black
        Me.Line6.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Border.TopColor = System.Drawing.Color.Black
        Me.Line6.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Line6.Height = 0.0!
        Me.Line6.Left = 0.0!
        Me.Line6.LineColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Line6.LineWeight = 4.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.1875!
        Me.Line6.Width = 7.1875!
        Me.Line6.X1 = 0.0!
        Me.Line6.X2 = 7.1875!
        Me.Line6.Y1 = 0.1875!
        Me.Line6.Y2 = 0.1875!
        '
        'lblGrandTotal
        '
        Me.lblGrandTotal.Border.BottomColor = System.Drawing.Color.Black
        Me.lblGrandTotal.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrandTotal.Border.LeftColor = System.Drawing.Color.Black
        Me.lblGrandTotal.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrandTotal.Border.RightColor = System.Drawing.Color.Black
        Me.lblGrandTotal.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrandTotal.Border.TopColor = System.Drawing.Color.Black
        Me.lblGrandTotal.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.lblGrandTotal.Height = 0.1875!
        Me.lblGrandTotal.HyperLink = Nothing
        Me.lblGrandTotal.Left = 5.3125!
        Me.lblGrandTotal.MultiLine = False
        Me.lblGrandTotal.Name = "lblGrandTotal"
        Me.lblGrandTotal.Style = "text-align: right; font-size: 8.25pt; font-family: Tahoma; white-space: nowrap; ve" &
    "rtical-align: bottom; "
        Me.lblGrandTotal.Text = "Total:"
        Me.lblGrandTotal.Top = 0.0625!
        Me.lblGrandTotal.Width = 0.8125!
        '
        'rptSubRevenueAcctTotals
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.25!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norm" &
            "al; font-size: 10pt; color: Black; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" &
            "lic; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ", "Heading3", "Normal"))
        CType(Me.lblName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAcctNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGrandTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGrandTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' Page header and footer have zero height, so only the heading, account rows and total print.
    ''' </summary>
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Friend WithEvents lblName As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Shares Left 6.125 and Width 1.0 with txtGrandTotal, so each row's amount and the total line
    ''' up, with their right edge at 7.125, inside PrintWidth 7.25.
    ''' </summary>
    Friend WithEvents txtSubTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents txtAcctNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' With SummaryType GrandTotal and SummaryRunning All, it shows a summary of the SubTotal field
    ''' accumulated over every detail row.
    ''' </summary>
    Friend WithEvents txtGrandTotal As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents Label13 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Friend WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    ''' <summary>
    ''' Left 5.3125 plus Width 0.8125 ends at 6.125, exactly where txtGrandTotal begins.
    ''' </summary>
    Friend WithEvents lblGrandTotal As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
