' Holds filter settings for sync FTP log queries: customer ids, an optional start-time range, and
' outcome and log-kind flags. CustomerIds has no default and stays Nothing until assigned.
Namespace BrateNo.Common.Criteria.PriteVik
Public Class iDocSyncFTPLogCriteria

    Public Property CustomerIds As List(Of Integer)

    Public Property StartTimeBeginFilter As Date?

    Public Property StartTimeEndFilter As Date?

    Public Property ShowErrors As Boolean

    Public Property ShowSuccess As Boolean

    Public Property ShowDocumentSyncLogs As Boolean

    Public Property ShowHistoricalIndexSyncLogs As Boolean

    Public Property ShowInternalClientLogs As Boolean

End Class
End Namespace
