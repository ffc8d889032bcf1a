Namespace BrateNo
''' <summary>
''' Sizes are in inches: 8.5 by 11 paper, quarter-inch header and footer, two-inch detail band.
''' </summary>
Public Class rptBlank
	Inherits GrapeCity.ActiveReports.SectionReport

	Public Sub New()
		InitializeComponent()
	End Sub

	'NOTE: The following procedure is required by the ActiveReports Designer
	'It can be modified using the ActiveReports Designer.  
	'Do not modify it using the code editor.

	Private Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
	Private PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
	Private PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
	Private Sub InitializeComponent()
		Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
		Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
		Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
		'
		'Detail
		'
		Me.Detail.ColumnSpacing = 0.0!
		Me.Detail.Height = 2.0!
		Me.Detail.Name = "Detail"
		'
		'PageHeader
		'
		Me.PageHeader.Height = 0.25!
		Me.PageHeader.Name = "PageHeader"
		'
		'PageFooter
		'
		Me.PageFooter.Height = 0.25!
		Me.PageFooter.Name = "PageFooter"
		'
		'rptBlank
		'
		Me.PageSettings.PaperHeight = 11.0!
		Me.PageSettings.PaperWidth = 8.5!
		Me.Sections.Add(Me.PageHeader)
		Me.Sections.Add(Me.Detail)
		Me.Sections.Add(Me.PageFooter)

	End Sub

End Class
End Namespace
