Namespace AlbeTec.Reports.Interfaces
Public Interface ISearchResultReportData

    ''' <summary>
    ''' Global makes these resolve from the root namespace, so they name the AlbeTec.POCO.Results
    ''' types and not anything under AlbeTec.Reports.
    ''' </summary>
    Property ReportDataSource As IEnumerable(Of Global.AlbeTec.POCO.Results.DocumentResult)
    Property ReportData As Global.AlbeTec.POCO.Results.SearchResultsSubreportDataResults

End Interface
End Namespace
