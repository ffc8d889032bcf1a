Namespace BrateNo.Reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubreportAdjustmentsNotAffectingCash
	Inherits GrapeCity.ActiveReports.SectionReport

	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
		End If
		MyBase.Dispose(disposing)
	End Sub

	'NOTE: The following procedure is required by the ActiveReports Designer
	'It can be modified using the ActiveReports Designer.
	'Do not modify it using the code editor.
	Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
	Private WithEvents TextBoxAdjustmentType As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents TextBoxAmount As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
	Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
	Private WithEvents TextBoxTotalAmount As GrapeCity.ActiveReports.SectionReportModel.TextBox
	Private WithEvents Label11 As GrapeCity.ActiveReports.SectionReportModel.Label
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(SubreportAdjustmentsNotAffectingCash))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.TextBoxAdjustmentType = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.TextBoxAmount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter
        Me.TextBoxTotalAmount = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Label11 = New GrapeCity.ActiveReports.SectionReportModel.Label
        CType(Me.TextBoxAdjustmentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBoxTotalAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBoxAdjustmentType, Me.TextBoxAmount})
        Me.Detail.Height = 0.1479167!
        Me.Detail.Name = "Detail"
        '
        'TextBoxAdjustmentType
        '
        Me.TextBoxAdjustmentType.DataField = "AdjustmentType"
        Me.TextBoxAdjustmentType.Height = 0.188!
        Me.TextBoxAdjustmentType.Left = 0!
        Me.TextBoxAdjustmentType.Name = "TextBoxAdjustmentType"
        Me.TextBoxAdjustmentType.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; white-space: nowrap; d" & _
            "do-char-set: 0"
        Me.TextBoxAdjustmentType.Text = "Adjustment Type"
        Me.TextBoxAdjustmentType.Top = 0!
        Me.TextBoxAdjustmentType.Width = 3.25!
        '
        'TextBoxAmount
        '
        Me.TextBoxAmount.DataField = "Total"
        Me.TextBoxAmount.Height = 0.188!
        Me.TextBoxAmount.Left = 3.3!
        Me.TextBoxAmount.Name = "TextBoxAmount"
        Me.TextBoxAmount.OutputFormat = resources.GetString("TextBoxAmount.OutputFormat")
        Me.TextBoxAmount.Style = "font-family: Tahoma; font-size: 8.25pt; text-align: right; ddo-char-set: 0"
        Me.TextBoxAmount.Text = "Total"
        Me.TextBoxAmount.Top = 0!
        Me.TextBoxAmount.Width = 1.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Height = 0.0!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBoxTotalAmount, Me.Label11})
        Me.GroupFooter1.Height = 0.2083333!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'TextBoxTotalAmount
        '
        Me.TextBoxTotalAmount.DataField = "Total"
        Me.TextBoxTotalAmount.Height = 0.188!
        Me.TextBoxTotalAmount.Left = 3.3!
        Me.TextBoxTotalAmount.Name = "TextBoxTotalAmount"
        Me.TextBoxTotalAmount.OutputFormat = resources.GetString("TextBoxTotalAmount.OutputFormat")
        Me.TextBoxTotalAmount.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.TextBoxTotalAmount.SummaryGroup = "GroupHeader1"
        Me.TextBoxTotalAmount.SummaryRunning = GrapeCity.ActiveReports.SectionReportModel.SummaryRunning.Group
        Me.TextBoxTotalAmount.SummaryType = GrapeCity.ActiveReports.SectionReportModel.SummaryType.GrandTotal
        Me.TextBoxTotalAmount.Text = "Total"
        Me.TextBoxTotalAmount.Top = 0!
        Me.TextBoxTotalAmount.Width = 1.0!
        '
        'Label11
        '
        Me.Label11.Height = 0.188!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 2.3!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-family: Tahoma; font-size: 8.25pt; font-weight: bold; text-align: right; dd" & _
            "o-char-set: 0"
        Me.Label11.Text = "Total:"
        Me.Label11.Top = 0!
        Me.Label11.Width = 0.938!
        '
        'SubreportAdjustmentsNotAffectingCash
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.MasterReport = False
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 6.479333!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" & _
                    "ic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.TextBoxAdjustmentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBoxTotalAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
End Namespace
