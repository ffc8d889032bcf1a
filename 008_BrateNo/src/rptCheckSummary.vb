' Fills an ActiveReports summary report's header with the county name, current date and time,
' criteria text and an optional replacement title, then alternates detail row shading or shows
' divider lines, and builds page and group subtotal captions.
Imports GrapeCity.ActiveReports

Namespace BrateNo
Public Class rptCheckSummary
    Public CriteriaSelected As String
    Public DoShading As Boolean

    'Shade every other line
    Private mRow As Integer

    Public Property ChangeTitle As String = ""

    Private Sub Detail1_Format(sender As Object, e As EventArgs) Handles Detail1.Format
        mRow += 1

        Line1.Visible = False
        If DoShading = True Then
            ' mRow counts formatted rows, so even counts such as 2 (2/2 equals Int(1)) get gray
            ' and odd ones get white.
            If mRow / 2 = Int(mRow / 2) Then
                Detail1.BackColor = Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = Color.White
            End If
        Else
            Line1.Visible = True
        End If
    End Sub


    Private Sub rptCheckSummary_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")

        Me.lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        Me.txtCriteria.Text = CriteriaSelected

        ' An empty ChangeTitle keeps the designed title.
        If ChangeTitle <> "" Then

            Me.TitleLabel.Text = ChangeTitle

        End If
    End Sub

    Private Sub PageFooter1_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter1.BeforePrint
        ' Built just before printing from the page number and page count boxes.
        txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub GroupFooter2_BeforePrint(sender As Object, e As EventArgs) Handles GroupFooter2.BeforePrint
        Me.lblSubtotal.Text = "Total for " & Me.TextBox4.Text & ":"
    End Sub
End Class
End Namespace
