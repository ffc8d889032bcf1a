Namespace BrateNo.Reports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RevenueSummaryFooterSubreport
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(RevenueSummaryFooterSubreport))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.LabelCertificationStatement = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.LineCountyClerkSignature = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.LabelCountyClerk = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelApprovedBy = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LineChairmanSignature = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.LabelChairman = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LineMemberSignature1 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.LineMemberSignature2 = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.LabelMember1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelMember2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal1Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal2Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal3Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal4Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal5Label = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal4 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelSubtotal5 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LineTotal = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.LabelTotalLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelTotal = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LabelInvalidFormula = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.LabelCertificationStatement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelCountyClerk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelApprovedBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelChairman, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelMember1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelMember2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal1Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal2Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal3Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal4Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal5Label, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelSubtotal5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTotalLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LabelInvalidFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LabelCertificationStatement, Me.Line1, Me.LineCountyClerkSignature, Me.LabelCountyClerk, Me.LabelApprovedBy, Me.LineChairmanSignature, Me.LabelChairman, Me.LineMemberSignature1, Me.LineMemberSignature2, Me.LabelMember1, Me.LabelMember2, Me.LabelSubtotal1Label, Me.LabelSubtotal2Label, Me.LabelSubtotal3Label, Me.LabelSubtotal4Label, Me.LabelSubtotal5Label, Me.LabelSubtotal1, Me.LabelSubtotal2, Me.LabelSubtotal3, Me.LabelSubtotal4, Me.LabelSubtotal5, Me.LineTotal, Me.LabelTotalLabel, Me.LabelTotal, Me.LabelInvalidFormula})
        Me.Detail.Height = 2.010667!
        Me.Detail.Name = "Detail"
        '
        'LabelCertificationStatement
        '
        Me.LabelCertificationStatement.Height = 0.45!
        Me.LabelCertificationStatement.HyperLink = Nothing
        Me.LabelCertificationStatement.Left = 0.05!
        Me.LabelCertificationStatement.Name = "LabelCertificationStatement"
        Me.LabelCertificationStatement.Style = "font-family: Tahoma; font-size: 8.5pt"
        Me.LabelCertificationStatement.Text = "Label1"
        Me.LabelCertificationStatement.Top = 0.04!
        Me.LabelCertificationStatement.Width = 7.711!
        '
        'Line1
        '
        Me.Line1.Height = 0!
        Me.Line1.Left = 0.039!
        Me.Line1.LineWeight = 1.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.03!
        Me.Line1.Width = 13.361!
        Me.Line1.X1 = 0.039!
        Me.Line1.X2 = 13.4!
        Me.Line1.Y1 = 0.03!
        Me.Line1.Y2 = 0.03!
        '
        'LineCountyClerkSignature
        '
        Me.LineCountyClerkSignature.Height = 0!
        Me.LineCountyClerkSignature.Left = 0.05!
        Me.LineCountyClerkSignature.LineWeight = 1.0!
        Me.LineCountyClerkSignature.Name = "LineCountyClerkSignature"
        Me.LineCountyClerkSignature.Top = 0.7500001!
        Me.LineCountyClerkSignature.Width = 2.45!
        Me.LineCountyClerkSignature.X1 = 0.05!
        Me.LineCountyClerkSignature.X2 = 2.5!
        Me.LineCountyClerkSignature.Y1 = 0.7500001!
        Me.LineCountyClerkSignature.Y2 = 0.7500001!
        '
        'LabelCountyClerk
        '
        Me.LabelCountyClerk.Height = 0.2!
        Me.LabelCountyClerk.HyperLink = Nothing
        Me.LabelCountyClerk.Left = 0.05!
        Me.LabelCountyClerk.Name = "LabelCountyClerk"
        Me.LabelCountyClerk.Style = "font-family: Tahoma; font-size: 8.5pt"
        Me.LabelCountyClerk.Text = "County Clerk"
        Me.LabelCountyClerk.Top = 0.79!
        Me.LabelCountyClerk.Width = 1.0!
        '
        'LabelApprovedBy
        '
        Me.LabelApprovedBy.Height = 0.2!
        Me.LabelApprovedBy.HyperLink = Nothing
        Me.LabelApprovedBy.Left = 0.039!
        Me.LabelApprovedBy.Name = "LabelApprovedBy"
        Me.LabelApprovedBy.Style = "font-family: Tahoma; font-size: 8.5pt"
        Me.LabelApprovedBy.Text = "Approved by the Board of County Commissioners on this____________day of _______________________, __________________"
        Me.LabelApprovedBy.Top = 1.063!
        Me.LabelApprovedBy.Width = 7.722!
        '
        'LineChairmanSignature
        '
        Me.LineChairmanSignature.Height = 0!
        Me.LineChairmanSignature.Left = 0.05!
        Me.LineChairmanSignature.LineWeight = 1.0!
        Me.LineChairmanSignature.Name = "LineChairmanSignature"
        Me.LineChairmanSignature.Top = 1.615!
        Me.LineChairmanSignature.Width = 2.25!
        Me.LineChairmanSignature.X1 = 0.05!
        Me.LineChairmanSignature.X2 = 2.3!
        Me.LineChairmanSignature.Y1 = 1.615!
        Me.LineChairmanSignature.Y2 = 1.615!
        '
        'LabelChairman
        '
        Me.LabelChairman.Height = 0.2!
        Me.LabelChairman.HyperLink = Nothing
        Me.LabelChairman.Left = 0.05!
        Me.LabelChairman.Name = "LabelChairman"
        Me.LabelChairman.Style = "font-family: Tahoma; font-size: 8.5pt"
        Me.LabelChairman.Text = "Chairman"
        Me.LabelChairman.Top = 1.654!
        Me.LabelChairman.Width = 1.0!
        '
        'LineMemberSignature1
        '
        Me.LineMemberSignature1.Height = 0!
        Me.LineMemberSignature1.Left = 2.407!
        Me.LineMemberSignature1.LineWeight = 1.0!
        Me.LineMemberSignature1.Name = "LineMemberSignature1"
        Me.LineMemberSignature1.Top = 1.615!
        Me.LineMemberSignature1.Width = 2.250001!
        Me.LineMemberSignature1.X1 = 2.407!
        Me.LineMemberSignature1.X2 = 4.657001!
        Me.LineMemberSignature1.Y1 = 1.615!
        Me.LineMemberSignature1.Y2 = 1.615!
        '
        'LineMemberSignature2
        '
        Me.LineMemberSignature2.Height = 0!
        Me.LineMemberSignature2.Left = 4.764!
        Me.LineMemberSignature2.LineWeight = 1.0!
        Me.LineMemberSignature2.Name = "LineMemberSignature2"
        Me.LineMemberSignature2.Top = 1.615!
        Me.LineMemberSignature2.Width = 2.25!
        Me.LineMemberSignature2.X1 = 4.764!
        Me.LineMemberSignature2.X2 = 7.014!
        Me.LineMemberSignature2.Y1 = 1.615!
        Me.LineMemberSignature2.Y2 = 1.615!
        '
        'LabelMember1
        '
        Me.LabelMember1.Height = 0.2!
        Me.LabelMember1.HyperLink = Nothing
        Me.LabelMember1.Left = 2.407!
        Me.LabelMember1.Name = "LabelMember1"
        Me.LabelMember1.Style = "font-family: Tahoma; font-size: 8.5pt"
        Me.LabelMember1.Text = "Member"
        Me.LabelMember1.Top = 1.654!
        Me.LabelMember1.Width = 1.0!
        '
        'LabelMember2
        '
        Me.LabelMember2.Height = 0.2!
        Me.LabelMember2.HyperLink = Nothing
        Me.LabelMember2.Left = 4.764!
        Me.LabelMember2.Name = "LabelMember2"
        Me.LabelMember2.Style = "font-family: Tahoma; font-size: 8.5pt"
        Me.LabelMember2.Text = "Member"
        Me.LabelMember2.Top = 1.654!
        Me.LabelMember2.Width = 1.0!
        '
        'LabelSubtotal1Label
        '
        Me.LabelSubtotal1Label.Height = 0.2!
        Me.LabelSubtotal1Label.HyperLink = Nothing
        Me.LabelSubtotal1Label.Left = 7.841001!
        Me.LabelSubtotal1Label.MultiLine = False
        Me.LabelSubtotal1Label.Name = "LabelSubtotal1Label"
        Me.LabelSubtotal1Label.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right; white" & _
    "-space: nowrap; ddo-wrap-mode: nowrap"
        Me.LabelSubtotal1Label.Text = "Subtotal 1 Label"
        Me.LabelSubtotal1Label.Top = 0.146!
        Me.LabelSubtotal1Label.Width = 4.698!
        '
        'LabelSubtotal2Label
        '
        Me.LabelSubtotal2Label.Height = 0.2!
        Me.LabelSubtotal2Label.HyperLink = Nothing
        Me.LabelSubtotal2Label.Left = 7.841001!
        Me.LabelSubtotal2Label.MultiLine = False
        Me.LabelSubtotal2Label.Name = "LabelSubtotal2Label"
        Me.LabelSubtotal2Label.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right; white" & _
    "-space: nowrap; ddo-wrap-mode: nowrap"
        Me.LabelSubtotal2Label.Text = "Subtotal 2 Label"
        Me.LabelSubtotal2Label.Top = 0.44025!
        Me.LabelSubtotal2Label.Width = 4.698!
        '
        'LabelSubtotal3Label
        '
        Me.LabelSubtotal3Label.Height = 0.2!
        Me.LabelSubtotal3Label.HyperLink = Nothing
        Me.LabelSubtotal3Label.Left = 7.841001!
        Me.LabelSubtotal3Label.MultiLine = False
        Me.LabelSubtotal3Label.Name = "LabelSubtotal3Label"
        Me.LabelSubtotal3Label.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right; white" & _
    "-space: nowrap; ddo-wrap-mode: nowrap"
        Me.LabelSubtotal3Label.Text = "Subtotal 3 Label"
        Me.LabelSubtotal3Label.Top = 0.7345001!
        Me.LabelSubtotal3Label.Width = 4.698!
        '
        'LabelSubtotal4Label
        '
        Me.LabelSubtotal4Label.Height = 0.2!
        Me.LabelSubtotal4Label.HyperLink = Nothing
        Me.LabelSubtotal4Label.Left = 7.841001!
        Me.LabelSubtotal4Label.MultiLine = False
        Me.LabelSubtotal4Label.Name = "LabelSubtotal4Label"
        Me.LabelSubtotal4Label.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right; white" & _
    "-space: nowrap; ddo-wrap-mode: nowrap"
        Me.LabelSubtotal4Label.Text = "Subtotal 4 Label"
        Me.LabelSubtotal4Label.Top = 1.02875!
        Me.LabelSubtotal4Label.Width = 4.698!
        '
        'LabelSubtotal5Label
        '
        Me.LabelSubtotal5Label.Height = 0.2!
        Me.LabelSubtotal5Label.HyperLink = Nothing
        Me.LabelSubtotal5Label.Left = 7.841001!
        Me.LabelSubtotal5Label.MultiLine = False
        Me.LabelSubtotal5Label.Name = "LabelSubtotal5Label"
        Me.LabelSubtotal5Label.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right; white" & _
    "-space: nowrap; ddo-wrap-mode: nowrap"
        Me.LabelSubtotal5Label.Text = "Subtotal 5 Label"
        Me.LabelSubtotal5Label.Top = 1.323!
        Me.LabelSubtotal5Label.Width = 4.698!
        '
        'LabelSubtotal1
        '
        Me.LabelSubtotal1.Height = 0.2!
        Me.LabelSubtotal1.HyperLink = Nothing
        Me.LabelSubtotal1.Left = 12.539!
        Me.LabelSubtotal1.Name = "LabelSubtotal1"
        Me.LabelSubtotal1.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right"
        Me.LabelSubtotal1.Text = "Subtotal 1"
        Me.LabelSubtotal1.Top = 0.146!
        Me.LabelSubtotal1.Width = 0.8590002!
        '
        'LabelSubtotal2
        '
        Me.LabelSubtotal2.Height = 0.2!
        Me.LabelSubtotal2.HyperLink = Nothing
        Me.LabelSubtotal2.Left = 12.541!
        Me.LabelSubtotal2.Name = "LabelSubtotal2"
        Me.LabelSubtotal2.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right"
        Me.LabelSubtotal2.Text = "Subtotal 1"
        Me.LabelSubtotal2.Top = 0.44!
        Me.LabelSubtotal2.Width = 0.8590002!
        '
        'LabelSubtotal3
        '
        Me.LabelSubtotal3.Height = 0.2!
        Me.LabelSubtotal3.HyperLink = Nothing
        Me.LabelSubtotal3.Left = 12.539!
        Me.LabelSubtotal3.Name = "LabelSubtotal3"
        Me.LabelSubtotal3.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right"
        Me.LabelSubtotal3.Text = "Subtotal 1"
        Me.LabelSubtotal3.Top = 0.735!
        Me.LabelSubtotal3.Width = 0.8590002!
        '
        'LabelSubtotal4
        '
        Me.LabelSubtotal4.Height = 0.2!
        Me.LabelSubtotal4.HyperLink = Nothing
        Me.LabelSubtotal4.Left = 12.541!
        Me.LabelSubtotal4.Name = "LabelSubtotal4"
        Me.LabelSubtotal4.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right"
        Me.LabelSubtotal4.Text = "Subtotal 1"
        Me.LabelSubtotal4.Top = 1.029!
        Me.LabelSubtotal4.Width = 0.8590002!
        '
        'LabelSubtotal5
        '
        Me.LabelSubtotal5.Height = 0.2!
        Me.LabelSubtotal5.HyperLink = Nothing
        Me.LabelSubtotal5.Left = 12.541!
        Me.LabelSubtotal5.Name = "LabelSubtotal5"
        Me.LabelSubtotal5.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right"
        Me.LabelSubtotal5.Text = "Subtotal 1"
        Me.LabelSubtotal5.Top = 1.323!
        Me.LabelSubtotal5.Width = 0.8590002!
        '
        'LineTotal
        '
        Me.LineTotal.Height = 0!
        Me.LineTotal.Left = 12.541!
        Me.LineTotal.LineWeight = 3.0!
        Me.LineTotal.Name = "LineTotal"
        Me.LineTotal.Top = 1.615!
        Me.LineTotal.Width = 0.8589993!
        Me.LineTotal.X1 = 12.541!
        Me.LineTotal.X2 = 13.4!
        Me.LineTotal.Y1 = 1.615!
        Me.LineTotal.Y2 = 1.615!
        '
        'LabelTotalLabel
        '
        Me.LabelTotalLabel.Height = 0.2!
        Me.LabelTotalLabel.HyperLink = Nothing
        Me.LabelTotalLabel.Left = 7.843!
        Me.LabelTotalLabel.MultiLine = False
        Me.LabelTotalLabel.Name = "LabelTotalLabel"
        Me.LabelTotalLabel.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right; white" & _
    "-space: nowrap; ddo-wrap-mode: nowrap"
        Me.LabelTotalLabel.Text = "Total"
        Me.LabelTotalLabel.Top = 1.654!
        Me.LabelTotalLabel.Width = 4.698!
        '
        'LabelTotal
        '
        Me.LabelTotal.Height = 0.2!
        Me.LabelTotal.HyperLink = Nothing
        Me.LabelTotal.Left = 12.539!
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold; text-align: right"
        Me.LabelTotal.Text = "Total"
        Me.LabelTotal.Top = 1.654!
        Me.LabelTotal.Width = 0.859!
        '
        'LabelInvalidFormula
        '
        Me.LabelInvalidFormula.Height = 0.2!
        Me.LabelInvalidFormula.HyperLink = Nothing
        Me.LabelInvalidFormula.Left = 0.039!
        Me.LabelInvalidFormula.Name = "LabelInvalidFormula"
        Me.LabelInvalidFormula.Style = "font-family: Tahoma; font-size: 8.5pt; font-weight: bold"
        Me.LabelInvalidFormula.Text = "* The report encountered an error processing this formula and the subtotal was se" & _
    "t to 0. Please check the formula in Global Options."
        Me.LabelInvalidFormula.Top = 1.854!
        Me.LabelInvalidFormula.Visible = False
        Me.LabelInvalidFormula.Width = 10.958!
        '
        'RevenueSummaryFooterSubreport
        '
        Me.MasterReport = False
        Me.PageSettings.Margins.Bottom = 0!
        Me.PageSettings.Margins.Left = 0!
        Me.PageSettings.Margins.Right = 0!
        Me.PageSettings.Margins.Top = 0!
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 13.5!
        Me.Sections.Add(Me.Detail)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: nor" & _
            "mal; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
            "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.LabelCertificationStatement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelCountyClerk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelApprovedBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelChairman, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelMember1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelMember2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal1Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal2Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal3Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal4Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal5Label, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelSubtotal5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTotalLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LabelInvalidFormula, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents LabelCertificationStatement As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents LineCountyClerkSignature As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents LabelCountyClerk As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelApprovedBy As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LineChairmanSignature As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents LabelChairman As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LineMemberSignature1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents LineMemberSignature2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents LabelMember1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelMember2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal1Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal2Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal3Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal4Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal5Label As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelSubtotal5 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LineTotal As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents LabelTotalLabel As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelTotal As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LabelInvalidFormula As GrapeCity.ActiveReports.SectionReportModel.Label
End Class
End Namespace
