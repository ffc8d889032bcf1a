' Fills in the report header and footer text when the run starts and shades every second detail
' row gray; CriteriaString must be set before the report starts.
Imports System.Drawing
Namespace BrateNo
Public Class CancelledTitlesReport
    Private mRow As Integer = 0
    Public CriteriaString As String

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub CancelledTitlesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

        CriteriaTextBox.Text = CriteriaString
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")

    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        mRow = mRow + 1
        ' Even counts shade gray: row 2 gives 1 = Int(1), while row 3 gives 1.5 against 1, so the
        ' first row stays white.
        If mRow / 2 = Int(mRow / 2) Then
            Detail1.BackColor = Color.FromArgb(220, 220, 220)
        Else
            Detail1.BackColor = Color.White
        End If
    End Sub
End Class
End Namespace
