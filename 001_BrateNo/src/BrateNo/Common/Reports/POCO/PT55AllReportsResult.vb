Namespace BrateNo.Common.Reports.POCO
    ''' <summary>
    ''' The PT-55 rows twice: all of them for the large form and the first ones for the small form.
    ''' </summary>
    Public Class PT55AllReportsResult
        Public Property LargeReportResults As List(Of PT55ReportResult)
        Public Property SmallReportResults As List(Of PT55ReportResult)
    End Class
End Namespace
