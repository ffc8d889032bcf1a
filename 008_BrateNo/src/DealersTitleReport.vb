' Report event handlers fill the header labels from CriteriaString, the stored county name and the
' current time, build a "Page X of Y" footer, and shade alternate detail rows.
Namespace BrateNo
Public Class DealersTitleReport
  ''' <summary>
  ''' Counts formatted detail rows so that the first row is white.
  ''' </summary>
  Private mRow As Integer = 0
  Public CriteriaString As String

  Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
    txtPageOf.Text = "Page " + txtPage.Text + " of " + txtPageCount.Text
  End Sub

  Private Sub CancelledTitlesReport_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
    lblCriteria.Text = CriteriaString
    lblCountyName.Text = AppOptions.GetOption("county_name")
    lblDate.Text = Format(Now, "Long Date") + " " + Format(Now, "Short Time")
  End Sub

  Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
    mRow += 1
    ' True only for even rows: for row 2, 2/2 = Int(1); for row 3, 1.5 ≠ 1.
    If mRow / 2 = Int(mRow / 2) Then
      Detail1.BackColor = System.Drawing.Color.FromArgb(220, 220, 220)
    Else
      Detail1.BackColor = Color.White
    End If
  End Sub
End Class
End Namespace
