' Fills in a report's header, result-count message and page footer from the DataSourceChanged,
' ReportStart and footer BeforePrint events.
Namespace BrateNo.Reports
Public Class InstrumentTypesNotAssociatedWithCPLRenewalReportDefinition
    Private Sub InstrumentTypesNotAssociatedWithReportDefinition_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataSourceChanged
        ' Stays zero when no data source is set, so the message then reads "0 matching results".
        Dim numberOfResults As Integer = 0
        If DataSource IsNot Nothing Then
            numberOfResults = DataSource.Count
        End If
        Dim resultVerbiage As String
        ' Only a count of exactly one takes the singular word.
        If numberOfResults = 1 Then
            resultVerbiage = "result"
        Else
            resultVerbiage = "results"
        End If
        Me.LabelMessage.Text = String.Format("Notices were not generated for {0} matching {1}", numberOfResults, resultVerbiage)
    End Sub

    Private Sub InstrumentTypesNotAssociatedWithReportDefinition_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        CountyLabel.Text = AppOptions.GetOption("county_name")
        ' Reads Now twice, once for the date and once for the time.
        CurrentDateLabel.Text = Now.ToLongDateString & " " & Now.ToShortTimeString
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        ' Builds the footer text from the page fields as they stand at print time, for example
        ' "Page 2 of 5".
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub
End Class

End Namespace
