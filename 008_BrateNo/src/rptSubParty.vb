Namespace BrateNo
''' <summary>
''' Sub-report printing one PartyName per row in a 3.5-inch column. Detail can shrink, so an empty
''' name takes less height.
''' </summary>
Public Class rptSubParty
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Base setup runs first, then InitializeComponent creates the sections and binds txtPartyName
    ''' to the PartyName field.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Header and footer have zero height, so only detail rows take space when embedded.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader = Nothing
    ''' <summary>
    ''' Its 0.15625-inch height equals the text box height, so each record prints as one row with no
    ''' gap.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail = Nothing
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter = Nothing
    ''' <summary>
    ''' At run time each record's PartyName value replaces its design text.
    ''' </summary>
    Private txtPartyName As GrapeCity.ActiveReports.SectionReportModel.TextBox


    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptSubParty))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.txtPartyName = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        CType(Me.txtPartyName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPartyName})
        Me.Detail.Height = 0.15625!
        Me.Detail.Name = "Detail"
        '
        'txtPartyName
        '
        Me.txtPartyName.CanShrink = True
        Me.txtPartyName.DataField = "PartyName"
        Me.txtPartyName.Height = 0.15625!
        Me.txtPartyName.Left = 0.0!
        Me.txtPartyName.Name = "txtPartyName"
        Me.txtPartyName.Style = "ddo-char-set: 0; font-size: 8.25pt; font-family: Tahoma; white-space: inherit"
        Me.txtPartyName.Text = "Party Name"
        Me.txtPartyName.Top = 0.0!
        Me.txtPartyName.Width = 3.5!
        '
        'PageHeader
        '
        Me.PageHeader.Height = 0.0!
        Me.PageHeader.Name = "PageHeader"
        '
        'PageFooter
        '
        Me.PageFooter.Height = 0.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'rptSubParty
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 3.5!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                    "l; font-size: 10pt; color: Black", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtPartyName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
End Namespace
