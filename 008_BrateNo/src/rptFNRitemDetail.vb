' Fills in and adjusts an ActiveReports section report of item details and fee totals as it runs.
' ReportStart reads the public fields, which must be set before the run, to set header text or,
' when NoResults is set, to show only a no-data message. The per-row and footer handlers then
' shade rows and build captions from bound text boxes.
Imports DDCssLib
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace BrateNo
Public Class rptFNRItemDetail

    Public CriteriaString As String
    Public DoShading, NoResults As Boolean
    Public receiptSummary As Boolean
    Public instrumentSummary As Boolean
    Private mRow As Integer = 0
    Public Property ChangeTitle As String = ""


    Private Sub PageFooter1_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter1.BeforePrint
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub rptFNRItemDetail_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        lblCountyName.Text = AppOptions.GetOption("county_name")

        lblDate.Text = Format(Now(), "Long Date") & " " & Format(Now(), "Short Time")

        txtCriteria.Text = CriteriaString
        If NoResults = True Then
            ' 1440/1440 cancels out, so the header becomes 2 layout units tall and the message
            ' sits 1.5 units down.
            PageHeader1.Height = 2 * 1440 / 1440
            lblNoData.Visible = True
            lblNoData.Top = 1.5 * 1440 / 1440
            GroupHeader1.Visible = False
            Detail1.Visible = False
            GroupFooter1.Visible = False
        End If

        If ChangeTitle <> "" Then
            TitleLabel.Text = ChangeTitle
        End If
    End Sub

    Private Sub Detail1_Format(sender As Object, e As EventArgs) Handles Detail1.Format
        mRow = mRow + 1
        Line2.Visible = False
        If DoShading = True Then
            ' Even rows are gray and odd rows white, so mRow 4 gives 2 = 2 (gray) and mRow 3 gives
            ' 1.5 ≠ 1 (white). The counter is never reset, so shading runs on across groups.
            If mRow / 2 = Int(mRow / 2) Then
                Detail1.BackColor = Drawing.Color.FromArgb(220, 220, 220)
            Else
                Detail1.BackColor = Drawing.Color.White
            End If
        Else
            Line1.Visible = True
        End If
    End Sub

    Private Sub GroupFooter1_BeforePrint(sender As Object, e As EventArgs) Handles GroupFooter1.BeforePrint

    End Sub

    Private Sub GroupHeader2_BeforePrint(sender As Object, e As EventArgs) Handles GroupHeader2.BeforePrint
        ' Reads whatever txtInst holds when this header prints.
        lblTotal.Text = "Total fees for " & txtInst.Text & ":"
    End Sub


End Class
End Namespace
