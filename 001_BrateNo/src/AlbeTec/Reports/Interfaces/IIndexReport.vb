Imports AlbeTec.Reports.POCO

Namespace AlbeTec.Reports.Interfaces
''' <summary>
''' Interface for the Index Report and IndexReportSummary
''' </summary>
Public Interface IIndexReport

    ''' <summary>
    ''' The Index report item DataSource
    ''' </summary>
    Property ReportDataSource() As IEnumerable(Of IndexReportItem)

    ''' <summary>
    ''' ReportData  - additional information for the report
    ''' </summary>
    Property ReportData As IndexReportData

End Interface
End Namespace
