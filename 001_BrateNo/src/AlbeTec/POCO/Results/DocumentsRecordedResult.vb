' Reports how many documents were recorded between a begin and end date.
Namespace AlbeTec.POCO.Results
    Public Class DocumentsRecordedResult
        Public Property DocumentCount As Integer
        Public Property BeginDate As DateTime
        Public Property EndDate As DateTime
    End Class
End Namespace
