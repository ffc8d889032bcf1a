' Fills a section report's header labels when the report starts, builds the "Page X of Y" footer
' text, and shades every second detail row gray by counting rows as they are formatted.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Namespace BrateNo
Partial Public Class TitleCancellationFileReport
  Inherits SectionReport
  ''' <summary>
  ''' Counts formatted detail rows across the whole run; the counter is never reset.
  ''' </summary>
  Private mRow As Integer = 0
  Public Property Title As String

  Private Sub PageFooter1_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter1.BeforePrint
    txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
  End Sub

  Private Sub CancelledTitlesReport_ReportStart(sender As Object, e As EventArgs) Handles MyBase.ReportStart
    lblCountyName.Text = AppOptions.GetOption("county_name")
    lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
    ReportTitleLabel.Text = Title
  End Sub

  Private Sub Detail1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format
    mRow += 1
    ' An even row shades gray; for example, 4/2=2 equals Int(2), while 3/2=1.5 differs from 1 and
    ' stays white.
    If mRow / 2 = Int(mRow / 2) Then
      Detail1.BackColor = Color.FromArgb(220, 220, 220)
    Else : Detail1.BackColor = Color.White
    End If
  End Sub
End Class
End Namespace
