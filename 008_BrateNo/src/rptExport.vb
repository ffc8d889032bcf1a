' Sets up an export summary report: on report start it picks one of two detail subreports, binds
' the export detail rows to it, and fills header labels from caller-set fields and an app option.
Namespace BrateNo
Public Class rptExport
    Dim mRow As Integer = 0
    Public Property details As List(Of BrateNo.ExportDetails)
    Public Property GroupNewModified As Boolean
    Public CriteriaString As String
    Public ExportPath As String
    Public fileType As String = "Tif"

    Private Sub PageFooter1_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter1.BeforePrint
        ' Joins the page number and page count fields into one "Page X of Y" line before each
        ' footer prints.
        txtPageOf.Text = "Page " & txtPage.Text & " of " & txtPageCount.Text
    End Sub

    Private Sub rptExport_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart


        Dim dSubReportRef As GrapeCity.ActiveReports.SectionReport

        ' The grouped subreport gets the rows sorted by ExportDocumentType, so each type's rows
        ' are adjacent.
        If GroupNewModified Then
            dSubReportRef = New BrateNo.rptExportSubGroupNewModified
                'Sort details list to group docs by doc type  

                details = details.OrderBy(Function(x) x.ExportDocumentType).ToList
        Else
            dSubReportRef = New BrateNo.rptExportSubDetails
        End If


        dSubReportRef.DataSource = details

        DetailsSubReport.Report = dSubReportRef

        lblCriteria.Text = ExportPath
        txtCriteria.Text = CriteriaString
        lblCountyName.Text = AppOptions.GetOption("county_name")
        lblDate.Text = Format(Now, "Long Date") & " " & Format(Now, "Short Time")
        ' With the default fileType this reads "# of Tif Files".
        FileTypeLabel.Text = "# of " & fileType & " Files"
    End Sub
End Class
End Namespace
