' Section-report event handlers for a sales report. At report start, the header labels get the
' county name option, the current date and time, and the caller's criteria text. Before each page
' footer prints, the page number and total page count are combined into one label.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Rendering
Imports System.Drawing.Printing
Namespace BrateNo
Public Class rptSales

    Private mRow As Integer = 0
    ''' <summary>
    ''' Copied into lblCriteria at report start, so set it before running the report.
    ''' </summary>
    Public CriteriaString As String

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Page 2 of 5 gives "Page 2 of 5".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & _
         txtPageCount.Text
    End Sub
    Private Sub rptSales_ReportStart(sender As Object, e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
    End Sub

    Private Sub Detail1_Format(sender As Object, e As System.EventArgs) Handles Detail1.Format

    End Sub

    Private Sub PageHeader1_Format(sender As Object, e As System.EventArgs) Handles PageHeader1.Format

    End Sub
End Class
End Namespace
