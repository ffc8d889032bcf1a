' Fills report header fields from public values and the bound table; callers set CountyName,
' ValidationDate and a DataTable DataSource, then call PrepareReport.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class rptExported

  Public CountyName As String
  Public ValidationDate As String

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Public Sub PrepareReport()

    lblCountyName.Text = CountyName
    lblDate.Text = Format(Now, "Long Date")
    lblTime.Text = Format(Now, "Short Time")
    ' Any other DataSource type makes this cast throw; the row count becomes the document count.
    Dim dt As DataTable = CType(DataSource, DataTable)
    txtDocCount.Text = dt.Rows.Count
    txtValidationDate.Text = ValidationDate

  End Sub

  Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
    ' Rebuilt each time a page footer is about to print.
    txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
  End Sub

  Private Sub rptExported_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

  End Sub
End Class
