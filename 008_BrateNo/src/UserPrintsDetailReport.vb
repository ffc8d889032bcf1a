Namespace BrateNo.Forms.Reports
''' <summary>
''' Each page printed in the chosen range, by user, with the document, page, time and workstation. UserPrintsReportForm hands it the rows and the criteria text.
''' </summary>
Public Class UserPrintsDetailReport

    Public CriteriaString As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub UserPrintsDetailReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Line1.Visible = True
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class
End Namespace
