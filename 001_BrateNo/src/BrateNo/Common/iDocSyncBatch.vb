Imports BrateNo.Common.Entities
Imports BrateNo.Common.Entities.PriteVik

Namespace BrateNo.Common
    ''' <summary>
    ''' Holds the state of one sync batch as settable properties, and nothing here checks or links
    ''' them.
    ''' </summary>
    Public Class iDocSyncBatch
        Public Sub New(documentBatchId As Integer)
            ' The property initializer runs first, then this replaces it. A batch built through
            ' this constructor carries its creation time in local time.
            SyncResults = New iDocSync.iDocSyncResults With {.LastDocumentSyncTime = Now}
            ' HistoricalIndexBatchId is not set here and stays 0 until assigned.
            Me.DocumentBatchId = documentBatchId
        End Sub
        Public Property DocumentBatchId As Integer
        Public Property HistoricalIndexBatchId As Integer
        Public Property SyncResults As iDocSync.iDocSyncResults = New iDocSync.iDocSyncResults
        ''' <summary>
        ''' Starts as an empty list rather than Nothing, so retry entries can be added without a
        ''' null check.
        ''' </summary>
        Public Property EntriesToRetry As New List(Of RecordSyncQueueEntity)
        Public Property IsUserInitiated As Boolean
        ''' <summary>
        ''' Reads as Date.MinValue until assigned.
        ''' </summary>
        Public Property DocumentFromDate As Date
        ''' <summary>
        ''' Both history entity properties stay Nothing until assigned.
        ''' </summary>
        Public Property iDocSyncHistoryEntity As iDocSyncHistoryEntity
        ''' <summary>
        ''' IsPaused and IsComplete both start False and are independent of each other.
        ''' </summary>
        Public Property IsPaused As Boolean
        Public Property IsComplete As Boolean
        Public Property HistoricalIndexSyncHistoryEntity As HistoricalIndexSyncHistoryEntity
        Public Property DocumentCIMEntryUpated As Boolean
        Public Property HistoricalIndexCIMEntryUpated As Boolean
    End Class
End Namespace
