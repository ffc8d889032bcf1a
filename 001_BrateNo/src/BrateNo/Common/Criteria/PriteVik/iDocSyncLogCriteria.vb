' Holds filter settings for sync log queries: customer ids, an optional start-time range, and
' flags for outcomes and log kinds.
Namespace BrateNo.Common.Criteria.PriteVik
Public Class iDocSyncLogCriteria
    Public Sub New()
        ' Unlike the other criteria classes here, the id list starts empty instead of Nothing, so
        ' callers can add to it directly.
        Me.CustomerIds = New List(Of Integer)
    End Sub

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
