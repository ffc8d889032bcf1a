' Fills the page header's county text box before it prints, joining the county_name and
' office_name options with a space.
Imports BrateNo.DataAccessLayer

Namespace BrateNo
Public Class rptScheduleAmh

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub


    Private Sub PageHeader1_BeforePrint(sender As Object, _
ByVal e As EventArgs) Handles PageHeader1.BeforePrint

        txtCounty.Text = AppOptions.GetOption("county_name") + " " + AppOptions.GetOption("office_name")

    End Sub

End Class
End Namespace
