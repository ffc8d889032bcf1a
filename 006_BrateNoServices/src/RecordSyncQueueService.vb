' Fronts a record sync queue processor whose methods come in document and historical-index pairs.
' They cover filling the queues from export criteria, fetching items by batch, marking items
' checked, removing records and resetting identity seeds. The processor sits in a Lazy and is
' built on first use, with its constructor picked by whether a non-blank connection string was
' supplied. Public methods forward their arguments unchanged and return the processor's results.
' Ordering rules and queue state therefore live entirely in the processor and its storage.
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Processors

Public Class RecordSyncQueueService

#Region "Processors"

    ''' <summary>
    ''' Built once per service instance, on the first .Value read, and shared by every queue method
    ''' afterwards.
    ''' </summary>
    Private _recordSyncQueueProcessor As Lazy(Of RecordSyncQueueProcessor)
    ''' <summary>
    ''' Empty unless the connection-string constructor ran; a blank value selects the processor's
    ''' parameterless constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Initializes a new instance of the <see cref="RecordSyncQueueService"/> class.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="RecordSyncQueueService"/> class.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Initializes the processors.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Private Sub _InitializeProcessors()
        ' Only the factory is stored here; no processor is constructed during the service's own
        ' construction.
        _recordSyncQueueProcessor = New Lazy(Of RecordSyncQueueProcessor)(Function() _LoadRecordSyncQueueProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Private Function _LoadRecordSyncQueueProcessor() As RecordSyncQueueProcessor

        ' Database
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New RecordSyncQueueProcessor()
        End If

        Return New RecordSyncQueueProcessor(_connectionString)

    End Function

#End Region

#Region "Queue Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub AddQueueRecord(addSyncQueueRecordArgs As AddSyncQueueRecordArgs)
        ' The first call on a fresh instance also pays for creating the processor. A constructor
        ' exception is cached by Lazy and rethrown on later calls.
        _recordSyncQueueProcessor.Value.AddQueueRecord(addSyncQueueRecordArgs)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetListOfSyncHistoricalIndexQueueItems(batchId As Integer?, includeItemsLastCheckedToday As Boolean) As List(Of HistoricalIndexRecordSyncQueueEntity)
        Return _recordSyncQueueProcessor.Value.GetListOfSyncHistoricalIndexQueueItems(batchId, includeItemsLastCheckedToday)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub DeleteQueueRecord(queueRecord As RecordSyncQueueEntity)

        _recordSyncQueueProcessor.Value.DeleteQueueRecord(queueRecord)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub PopulateRecordSyncQueue(melriBexExportCriteria As iDocExportCriteria)

        ' The criteria are passed straight through; the same criteria type also feeds
        ' PopulateHistoricalIndexSyncQueue.
        _recordSyncQueueProcessor.Value.PopulateRecordSyncQueue(melriBexExportCriteria)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub PopulateHistoricalIndexSyncQueue(melriBexExportCriteria As iDocExportCriteria)

        _recordSyncQueueProcessor.Value.PopulateHistoricalIndexSyncQueue(melriBexExportCriteria)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub RemoveDocumentSyncQueueRecords(queueRecordIds As List(Of Integer))

        ' Takes a list of queue record ids, unlike DeleteQueueRecord, which takes a single entity.
        _recordSyncQueueProcessor.Value.RemoveDocumentSyncQueueRecords(queueRecordIds)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub RemoveHistoricalIndexSyncQueueRecords(queueRecordIds As List(Of Integer))

        _recordSyncQueueProcessor.Value.RemoveHistoricalIndexSyncQueueRecords(queueRecordIds)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub ResetIdentitySeedsInQueueTables()

        _recordSyncQueueProcessor.Value.ResetIdentitySeedsInQueueTables()

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub MarkDocumentSyncQueueItemAsChecked(recordSyncQueueEntity As RecordSyncQueueEntity, queueRecordIds As List(Of Integer), message As String)
        ' The entity, the id list and the message are forwarded together; this layer does not
        ' check that the entity and ids refer to the same records.
        _recordSyncQueueProcessor.Value.MarkDocumentSyncQueueItemAsChecked(recordSyncQueueEntity, queueRecordIds, message)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetDocumentsForiDocSync(documentIdsToExport As List(Of Integer)) As List(Of Document)
        Return _recordSyncQueueProcessor.Value.GetDocumentsForiDocSync(documentIdsToExport)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub MarkHistoricalIndexSyncQueueItemAsChecked(syncQueueEntity As HistoricalIndexRecordSyncQueueEntity, queueRecordIds As List(Of Integer), message As String)
        _recordSyncQueueProcessor.Value.MarkHistoricalIndexSyncQueueItemAsChecked(syncQueueEntity, queueRecordIds, message)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub WriteEventLog(message As String, entryType As EventLogEntryType, isLoggingEnabled As Boolean)
        ' The logging flag is passed down rather than acted on, so this layer writes nothing
        ' itself whatever the flag says.
        _recordSyncQueueProcessor.Value.WriteEventLog(message, entryType, isLoggingEnabled)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetListOfSyncDocumentQueueItems(batchId As Integer?, includeItemsLastCheckedToday As Boolean) As List(Of RecordSyncQueueEntity)
        Return _recordSyncQueueProcessor.Value.GetListOfSyncDocumentQueueItems(batchId, includeItemsLastCheckedToday)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetHistoricalIndexListingsForIdocSync(listingIds As List(Of Integer)) As List(Of HistoricalIndex)
        Return _recordSyncQueueProcessor.Value.GetHistoricalIndexListingsForIdocSync(listingIds)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetNextDocumentSyncBatch() As Integer
        ' Returns a plain Integer, while the list methods accept a nullable batchId.
        Return _recordSyncQueueProcessor.Value.GetNextDocumentSyncBatch()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetNextHistoricalIndexSyncBatch() As Integer
        Return _recordSyncQueueProcessor.Value.GetNextHistoricalIndexSyncBatch()
    End Function

    ''' <summary>
    ''' modDate is forwarded unchanged, so the caller chooses the timestamp; the image variant below
    ''' works the same way.
    ''' </summary>
    Public Sub UpdateHistoricalIndexListingLastModDate(listingId As Integer, modDate As DateTime)
        _recordSyncQueueProcessor.Value.UpdateHistoricalIndexListingLastModDate(listingId, modDate)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub UpdateHistoricalIndexImageLastModDate(imageId As Integer, modDate As DateTime)
        _recordSyncQueueProcessor.Value.UpdateHistoricalIndexImageLastModDate(imageId, modDate)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub SetExistingQueueItemsToOne()
        ' Takes no arguments, so which existing items change is decided entirely by the processor.
        _recordSyncQueueProcessor.Value.SetExistingQueueItemsToOne()
    End Sub

#End Region

End Class
