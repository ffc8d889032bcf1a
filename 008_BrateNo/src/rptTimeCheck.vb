Namespace BrateNo
''' <summary>
''' The documents recorded on one day with their record time, for checking the clock of the
''' recording desk. frmTimeCheckReport hands it the rows and the date as CriteriaString.
''' </summary>
Public Class rptTimeCheck

    ''' <summary>Set before running the report; ReportStart copies it into the header.</summary>
    Public CriteriaString As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptTimeCheck_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")
        lblCriteria.Text = CriteriaString
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class
End Namespace
