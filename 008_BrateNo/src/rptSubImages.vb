Imports System.ComponentModel
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports
Imports System

Namespace BrateNo
''' <summary>
''' Subreport printing each row's Filename field in a 2-inch column.
''' </summary>
Public Class rptSubImages
    Inherits GrapeCity.ActiveReports.SectionReport
    ''' <summary>
    ''' Header and footer have zero height but are still added as sections around Detail.
    ''' </summary>
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    ''' <summary>
    ''' Detail repeats once per data row, and its 0.15625-inch height equals TextBox1's, so each row
    ''' takes exactly one text line.
    ''' </summary>
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' TextBox1 is bound to the Filename field and has no event handlers.
    ''' </summary>
    Private TextBox1 As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Public Sub New()
        MyBase.New()
        ' The sections only exist once InitializeComponent adds them, so this call must run before
        ' the report is used.
        Me.InitializeComponent()

    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptSubImages))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.TextBox1 = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.TextBox1})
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
        'TextBox1
        '
        Me.TextBox1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.[None]
        Me.TextBox1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.[None]
        Me.TextBox1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.[None]
        Me.TextBox1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.[None]
        Me.TextBox1.DataField = "Filename"
        Me.TextBox1.DistinctField = Nothing
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox1.Location = CType(resources.GetObject("TextBox1.Location"), System.Drawing.PointF)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OutputFormat = Nothing
        Me.TextBox1.Size = New System.Drawing.SizeF(2.0!, 0.15625!)
        '
        'rptSubImages
        '
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 2.0!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
End Namespace
