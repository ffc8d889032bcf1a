' Bundles a sync-queue record with a validation-skip flag, an optional event log id, file location
' details, a page number and related image records. The constructor starts ImageRecords as an
' empty list, so callers can add to it without a null check.
Imports BrateNo.Common.Entities


Namespace BrateNo.Common.Arguments
    Public Class AddSyncQueueRecordArgs

        Public Property QueueRecord As RecordSyncQueueEntity
        Public Property SkipValidation As Boolean
        Public Property EventLogIdToIgnore As Integer?

        Public Property FileName As String
        Public Property RelativePath As String
        Public Property PageNumber As Integer
        Public Property ImageRecords As List(Of RecordSyncQueueEntity)

        Public Sub New()
            Me.ImageRecords = New List(Of RecordSyncQueueEntity)
        End Sub

    End Class
End Namespace
