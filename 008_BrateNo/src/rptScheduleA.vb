' Report whose page header shows the county and office names read from application options, joined
' by a space.
Namespace BrateNo
Public Class rptScheduleA

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    Private Sub Detail1_Format(sender As Object, e As EventArgs) Handles Detail1.Format

    End Sub

    Private Sub rptScheduleA_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart

    End Sub

    Private Sub PageHeader1_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader1.BeforePrint
        ' Runs before each page header prints, so every page picks up the current option values.
        txtCounty.Text = AppOptions.GetOption("county_name") & " " & AppOptions.GetOption("office_name")
    End Sub
End Class
End Namespace
