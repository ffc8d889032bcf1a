Namespace BrateNo.Common.POCO.PriteVik
    ''' <summary>
    ''' One run of the iDoc document or historical index sync, as the sync log lists it.
    ''' </summary>
    Public Class iDocSyncLogEntry
        Public Property iDocSyncHistoryId As Integer
        Public Property CustomerID As Integer
        Public Property SyncType As String
        Public Property StartTime As Date
        Public Property EndTime As Date?
        Public Property Completed As Boolean
        Public Property Manual As Boolean
        Public Property GeneralErrorMessage As String
    End Class
End Namespace
