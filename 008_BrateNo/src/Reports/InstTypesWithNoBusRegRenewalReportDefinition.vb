' Fills in the text of an ActiveReports report about notices that were not generated. The message
' is set when the data source changes, the county name and run time when the report starts, and a
' "Page X of Y" label before each page footer prints.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Controls
Namespace BrateNo.Reports
Public Class InstTypesWithNoBusRegRenewalReportDefinition
    Private Sub InstrumentTypesNotAssociatedWithReportDefinition_DataSourceChanged(sender As Object, e As EventArgs) Handles Me.DataSourceChanged
        Dim recordCount As Integer = 0
        ' If there is no data source, the count stays 0.
        If (Not Me.DataSource Is Nothing) Then
            recordCount = Me.DataSource.Count
        End If

        ' Only a count of exactly 1 is singular, so 0 and 2 both read "results".
        Dim results = If(recordCount = 1, "result", "results")

        Me.LabelMessage.Text = String.Format("Notices were not generated for {0} matching {1}", recordCount, results)
    End Sub

    Private Sub InstrumentTypesNotAssociatedWithReportDefinition_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        Me.CountyLabel.Text = AppOptions.GetOption("county_name")
        Me.CurrentDateLabel.Text = Now.ToLongDateString & " " & Now.ToShortTimeString
    End Sub
    Private Sub PageFooter1_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter1.BeforePrint
        ' Combines the current text of the page-number and page-count controls into one label each
        ' time the footer prints.
        Me.txtPageOf.Text = "Page " & Me.txtPage.Text & " of " & Me.txtPageCount.Text
    End Sub

End Class
End Namespace
