Namespace BrateNo
''' <summary>
''' Sub-report printing the PartyInfo field once per row in Tahoma 8.25pt with no borders.
''' </summary>
Public Class rptSubPartyWithAddress
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' InitializeComponent must run here, since the section and text box fields start as Nothing
    ''' until it creates them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader = Nothing
    ''' <summary>
    ''' Detail is 0.15625 in high and txtPartyInfo is 0.156 in high; with CanShrink on both, a short
    ''' or empty PartyInfo gives a shorter row.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail = Nothing
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter = Nothing
    ''' <summary>
    ''' Location is read from the resource key "txtPartyInfo.Location", so renaming this control
    ''' means renaming that key too.
    ''' </summary>
    Private txtPartyInfo As GrapeCity.ActiveReports.SectionReportModel.TextBox


    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSubPartyWithAddress))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.txtPartyInfo = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.txtPartyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.txtPartyInfo})
        Me.Detail.Height = 0.15625!
        Me.Detail.Name = "Detail"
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
        'txtPartyInfo
        '
        Me.txtPartyInfo.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPartyInfo.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPartyInfo.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPartyInfo.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.txtPartyInfo.CanShrink = True
        Me.txtPartyInfo.DataField = "PartyInfo"
        Me.txtPartyInfo.DistinctField = Nothing
        Me.txtPartyInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartyInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPartyInfo.Location = CType(resources.GetObject("txtPartyInfo.Location"), System.Drawing.PointF)
        Me.txtPartyInfo.Name = "txtPartyInfo"
        Me.txtPartyInfo.OutputFormat = Nothing
        Me.txtPartyInfo.Size = New System.Drawing.SizeF(3.5!, 0.156!)
        Me.txtPartyInfo.Text = "TextBox"
        '
        'rptSubPartyWithAddress
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 3.520833!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        CType(Me.txtPartyInfo, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
End Class
End Namespace
