' Builds the sync queue that feeds iDoc export: document and historical index IDs that are new or
' changed come from iDocExportDal, and matching queue rows are then added or moved into the
' current batch through RecordSyncQueueDal. PopulateRecordSyncQueue and
' PopulateHistoricalIndexSyncQueue split the IDs into groups of 1,000. Each group goes to a
' private batch method. That method compares the group against one snapshot of existing queue
' rows, taken before the first group. Errors are gathered in a shared iDocExportResults and thrown
' together at the end. Both data-access objects are created lazily, and most public members pass
' straight through to them.
Imports System.Data
Imports System.Data.SqlClient
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.iDocSync
Imports BrateNo.DataAccess.DAL
Imports MoreLinq
Imports NTPClient

Public Class RecordSyncQueueProcessor

    Private ReadOnly _connectionString As String
    ''' <summary>
    ''' Lazy wrappers mean no data-access object is built, and no connection string is read, until a
    ''' method first touches .Value.
    ''' </summary>
    Private _recordSyncQueueDal As Lazy(Of RecordSyncQueueDal)
    Private _iDocExportDal As Lazy(Of iDocExportDal)
    ''' <summary>
    ''' Host that CurrentDateTime queries; it is contacted again on every read of that property.
    ''' </summary>
    Const time_server As String = "tick.usno.navy.mil"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestsNotApplicable)>
    Public ReadOnly Property CurrentDateTime As DateTime
        Get
            ' A new client connects on each read, so the property costs a network round trip. Any
            ' failure, such as an unreachable host or a timeout, falls back to the local clock.
            ' Callers therefore always get a value, but its source varies.
            Try
                Dim ntplc As New NTPClient.NTPClient(time_server)
                ntplc.Connect(False)
                Return ntplc.TransmitTimestamp
            Catch ex As Exception
                Return Now()
            End Try
        End Get
    End Property

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        ' With this constructor _connectionString stays Nothing, so the loaders below decide which
        ' data-access constructor to use.
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeDals()
        ' The lambdas read _connectionString when they first run, not when they are created, so
        ' the value set by the constructor is the one used.
        _recordSyncQueueDal = New Lazy(Of RecordSyncQueueDal)(Function() _LoadRecordSyncQueueDal())
        _iDocExportDal = New Lazy(Of iDocExportDal)(Function() _LoadiDocExportDal())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadRecordSyncQueueDal() As RecordSyncQueueDal
        ' A blank or missing string selects the parameterless RecordSyncQueueDal constructor.
        ' iDocExportDal below always receives the field, even when it is Nothing.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New RecordSyncQueueDal
        Else
            Return New RecordSyncQueueDal(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadiDocExportDal() As iDocExportDal
        Return New iDocExportDal(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestsNotApplicable)>
    Private Sub _PopulateRecordSyncQueueBatch(iDocExportCriteria As iDocExportCriteria, documentIdsToExport As List(Of Integer), currentRecords As List(Of RecordSyncQueueEntity), ByRef results As iDocExportResults)
        ' New rows are collected here and inserted after the scan. An exception partway through
        ' the scan still leaves the rows gathered so far to be inserted below.
        Dim addToQueue As New List(Of RecordSyncQueueEntity)
        If documentIdsToExport IsNot Nothing AndAlso documentIdsToExport.Any Then
            ' This fetch sits outside the Try, so its exceptions go to the caller instead of into
            ' results.
            Dim docsToSync As List(Of Document) = _iDocExportDal.Value.GetDocumentsForiDocSync(documentIdsToExport)
            Try
                For Each d In docsToSync
                    ' Document-level rows are the ones without an ImageID. FirstOrDefault
                    ' tolerates duplicates, and unlike the image lookup it does not filter on
                    ' ActionID.
                    Dim queueItem = currentRecords.Where(Function(r) r.DocumentID = d.DocumentId AndAlso Not r.ImageID.HasValue).FirstOrDefault
                    ' An existing row is moved into the current batch only when its BatchFromDate
                    ' is earlier than the last sync time. For example, a row from 10:00 with a
                    ' last sync at 12:00 is updated, a row already at 12:00 is left as is, and a
                    ' missing row becomes a new entity.
                    If queueItem IsNot Nothing AndAlso queueItem.BatchFromDate < CDate(iDocExportCriteria.LastSyncDateTime) Then
                        queueItem.BatchId = iDocExportCriteria.BatchId
                        queueItem.BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                        _recordSyncQueueDal.Value.UpdateRecordSyncQueue(queueItem)
                    ElseIf queueItem Is Nothing Then
                        Dim add = New RecordSyncQueueEntity With {
                            .DocumentNumber = d.Number,
                            .DocumentID = d.DocumentId,
                            .DepartmentName = d.Department,
                            .TypeID = SyncItemTypes.Document,
                            .ActionID = SyncActions.Update,
                            .ProcessID = SyncProcesses.iDoc,
                            .BatchId = iDocExportCriteria.BatchId,
                            .BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                        }
                        addToQueue.Add(add)
                    End If

                    ' Each image of a document is queued separately, even when the document row
                    ' itself was left unchanged.
                    For Each di In d.Images
                        ' An image qualifies when either timestamp is missing or it changed at or
                        ' after the last sync. An image modified exactly at the sync time is
                        ' included because the test is >=.
                        If di.LastModified Is Nothing OrElse iDocExportCriteria.LastSyncDateTime Is Nothing OrElse di.LastModified >= CDate(iDocExportCriteria.LastSyncDateTime) Then
                            ' SingleOrDefault throws if two Update rows match the same image. The
                            ' exception ends the scan of this group, and the Catch below records
                            ' it.
                            Dim imageQueueRecord = currentRecords.Where(Function(qi) qi.DocumentID = d.DocumentId AndAlso qi.ImageID.HasValue AndAlso qi.ImageID.Value = di.ImageId AndAlso qi.ActionID = SyncActions.Update).SingleOrDefault
                            If imageQueueRecord IsNot Nothing AndAlso imageQueueRecord.BatchFromDate < CDate(iDocExportCriteria.LastSyncDateTime) Then
                                imageQueueRecord.BatchId = iDocExportCriteria.BatchId
                                imageQueueRecord.BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                                _recordSyncQueueDal.Value.UpdateRecordSyncQueue(imageQueueRecord)
                            ElseIf imageQueueRecord Is Nothing Then
                                Dim imageAdd As RecordSyncQueueEntity = New RecordSyncQueueEntity With {
                                            .DocumentNumber = d.Number,
                                            .DocumentID = d.DocumentId,
                                            .ImageID = di.ImageId,
                                            .DepartmentName = d.Department,
                                            .TypeID = SyncItemTypes.Image,
                                            .ActionID = SyncActions.Update,
                                            .ProcessID = SyncProcesses.iDoc,
                                            .BatchId = iDocExportCriteria.BatchId,
                                            .BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                                        }
                                addToQueue.Add(imageAdd)
                            End If
                        End If
                    Next
                Next
            Catch ex As Exception
                ' The message goes to the event log only when logging is on. The results entry is
                ' always added, and the public caller later turns it into an exception.
                WriteEventLog(String.Format("Error populating documents to sync queue: {0}", ex.Message), EventLogEntryType.Error, iDocExportCriteria.EnableLogging)
                results.Errors.Add(String.Format("{0}: Unable to export: Encountered the following error populating documents to sync queue: {1}", CurrentDateTime.ToString(), ex.Message))
            End Try
        End If
        ' Inserts run in chunks of at most 1,000 rows. For 2,300 rows that means inserts of 1,000,
        ' 1,000 and 300, with the counter reaching 1,000, 2,000 and 2,300.
        Dim itemsToAddCount As Integer = addToQueue.Count
        Dim recordSyncQueueRecordsAdded As Integer = 0
        While recordSyncQueueRecordsAdded < itemsToAddCount
            Try
                Dim itemsToAdd = addToQueue.Take(1000).ToList
                _recordSyncQueueDal.Value.AddQueueItems(itemsToAdd)
                recordSyncQueueRecordsAdded += itemsToAdd.Count
                ' Removing the inserted rows from the front lets the next Take(1000) pick up the
                ' following chunk.
                addToQueue.RemoveRange(0, itemsToAdd.Count)
            Catch exInMethod As Exception
                WriteEventLog(exInMethod.ToString, EventLogEntryType.Error, iDocExportCriteria.EnableLogging)
                results.Errors.Add(String.Format("{0}: Unable to export: Encountered the following error retrieving document data.", CurrentDateTime.ToString()))
                ' A failed insert stops the remaining chunks, but chunks already inserted stay in
                ' the table.
                Exit While
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Mirrors _PopulateRecordSyncQueueBatch for historical index listings and their images, keying
    ''' queue rows on HistoricalIndexListingID and HistoricalIndexImageID. Unlike that method, it
    ''' takes results without ByRef.
    ''' </summary>
    Private Sub _PopulateHistoricalIndexQueueBatch(iDocExportCriteria As iDocExportCriteria, indexIdsToProcess As List(Of Integer), currentRecords As List(Of HistoricalIndexRecordSyncQueueEntity), results As iDocExportResults)
        Dim addToQueue As New List(Of HistoricalIndexRecordSyncQueueEntity)
        If indexIdsToProcess IsNot Nothing AndAlso indexIdsToProcess.Any Then
            ' As in the document path, this fetch is outside the Try, so its errors reach the
            ' caller. Here the caller is the batch loop, and its Catch records them.
            Dim indexesToSync As List(Of HistoricalIndex) = _iDocExportDal.Value.GetHistoricalIndexListingsForIdocSync(indexIdsToProcess)
            Try
                For Each index In indexesToSync
                    ' Listing-level rows are those without an image ID. The same BatchFromDate
                    ' rule as for documents decides between update, add or no change.
                    Dim queueItem = currentRecords.Where(Function(r) r.HistoricalIndexListingID = index.MelriBexListingId AndAlso Not r.HistoricalIndexImageID.HasValue).FirstOrDefault
                    If queueItem IsNot Nothing AndAlso queueItem.BatchFromDate < CDate(iDocExportCriteria.LastSyncDateTime) Then
                        queueItem.BatchId = iDocExportCriteria.BatchId
                        queueItem.BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                        _recordSyncQueueDal.Value.UpdateHistoricalIndexRecordSyncQueue(queueItem)

                    ElseIf queueItem Is Nothing Then
                        Dim add = New HistoricalIndexRecordSyncQueueEntity With {
                         .HistoricalIndexListingID = index.MelriBexListingId,
                         .ActionID = SyncActions.Update,
                         .TypeID = SyncItemTypes.HistoricalIndexListing,
                         .ProcessID = SyncProcesses.iDoc,
                         .BatchId = iDocExportCriteria.BatchId,
                         .BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                        }
                        addToQueue.Add(add)
                    End If

                    For Each ii In index.Images
                        ' Uses the same inclusion rule as document images: a missing timestamp, or
                        ' a modification at or after the last sync.
                        If ii.LastModified Is Nothing OrElse iDocExportCriteria.LastSyncDateTime Is Nothing OrElse ii.LastModified >= CDate(iDocExportCriteria.LastSyncDateTime) Then
                            ' SingleOrDefault throws on duplicate matching Update rows, which ends
                            ' this group's scan through the Catch below.
                            Dim imageQueueRecord = currentRecords.Where(Function(qi) qi.HistoricalIndexListingID = index.MelriBexListingId AndAlso qi.HistoricalIndexImageID.HasValue AndAlso qi.HistoricalIndexImageID.Value = ii.HistoricalIndexImageId AndAlso qi.ActionID = SyncActions.Update).SingleOrDefault()
                            If imageQueueRecord IsNot Nothing AndAlso imageQueueRecord.BatchFromDate < CDate(iDocExportCriteria.LastSyncDateTime) Then
                                imageQueueRecord.BatchId = iDocExportCriteria.BatchId
                                imageQueueRecord.BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                                _recordSyncQueueDal.Value.UpdateHistoricalIndexRecordSyncQueue(imageQueueRecord)
                            ElseIf imageQueueRecord Is Nothing Then
                                Dim imageAdd As HistoricalIndexRecordSyncQueueEntity = New HistoricalIndexRecordSyncQueueEntity With {
                                    .HistoricalIndexListingID = index.MelriBexListingId,
                                    .HistoricalIndexImageID = ii.HistoricalIndexImageId,
                                    .TypeID = SyncItemTypes.HistoricalIndexmage,
                                    .ActionID = SyncActions.Update,
                                    .ProcessID = SyncProcesses.iDoc,
                                    .BatchId = iDocExportCriteria.BatchId,
                                    .BatchFromDate = CDate(iDocExportCriteria.LastSyncDateTime)
                                }
                                addToQueue.Add(imageAdd)
                            End If
                        End If
                    Next
                Next
            Catch ex As Exception
                WriteEventLog(String.Format("Error populating historical index items to sync queue: {0}", ex.Message), EventLogEntryType.Error, iDocExportCriteria.EnableLogging)
                results.Errors.Add(String.Format("{0}: Unable to export: Encountered the following error populating historical index items to sync queue: {1}", CurrentDateTime.ToString(), ex.Message))
            End Try
        End If
        ' Same 1,000-row insert chunking as the document path, stopping at the first failed
        ' insert.
        Dim itemsToAddCount As Integer = addToQueue.Count
        Dim recordSyncQueueRecordsAdded As Integer = 0
        While recordSyncQueueRecordsAdded < itemsToAddCount
            Try
                Dim itemsToAdd = addToQueue.Take(1000).ToList
                _recordSyncQueueDal.Value.AddHistoricalIndexQueueItems(itemsToAdd)
                recordSyncQueueRecordsAdded += itemsToAdd.Count
                addToQueue.RemoveRange(0, itemsToAdd.Count)
            Catch exInMethod As Exception
                WriteEventLog(exInMethod.ToString, EventLogEntryType.Error, iDocExportCriteria.EnableLogging)
                results.Errors.Add(String.Format("{0}: Unable to export: Encountered the following error retrieving historical index data.", CurrentDateTime.ToString()))
                Exit While
            End Try
        End While
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub AddQueueRecord(args As AddSyncQueueRecordArgs)
        ' Adds one row directly, without the batch and date checks the populate methods apply.
        _recordSyncQueueDal.Value.AddQueueItem(args.QueueRecord)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub DeleteQueueRecord(queueRecord As RecordSyncQueueEntity)
        _recordSyncQueueDal.Value.DeleteQueueItem(queueRecord)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub RemoveDocumentSyncQueueRecords(queueRecordIds As List(Of Integer))
        _recordSyncQueueDal.Value.RemoveDocumentSyncQueueRecords(queueRecordIds)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub RemoveHistoricalIndexSyncQueueRecords(queueRecordIds As List(Of Integer))
        _recordSyncQueueDal.Value.RemoveHistoricalIndexSyncQueueRecords(queueRecordIds)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub MarkDocumentSyncQueueItemAsChecked(recordSyncQueueEntity As RecordSyncQueueEntity, queueRecordIds As List(Of Integer), message As String)
        ' Passes the entity, the ID list and the message unchanged to the data-access method of
        ' the same name.
        _recordSyncQueueDal.Value.MarkDocumentSyncQueueItemAsChecked(recordSyncQueueEntity, queueRecordIds, message)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub ResetIdentitySeedsInQueueTables()
        _recordSyncQueueDal.Value.ResetIdentitySeedsInQueueTables()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Function GetListOfSyncDocumentQueueItems(batchId As Integer?, includeItemsLastCheckedToday As Boolean) As List(Of RecordSyncQueueEntity)
        Return _recordSyncQueueDal.Value.GetListOfSyncDocumentQueueItems(batchId, includeItemsLastCheckedToday)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub MarkHistoricalIndexSyncQueueItemAsChecked(recordSyncQueueEntity As HistoricalIndexRecordSyncQueueEntity, queueRecordIds As List(Of Integer), message As String)
        _recordSyncQueueDal.Value.MarkHistoricalIndexSyncQueueItemAsChecked(recordSyncQueueEntity, queueRecordIds, message)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Function GetNextDocumentSyncBatch() As Integer
        Return _recordSyncQueueDal.Value.GetNextDocumentSyncBatch
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Function GetNextHistoricalIndexSyncBatch() As Integer
        Return _recordSyncQueueDal.Value.GetNextHistoricalIndexSyncBatch()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestsNotApplicable)>
    Public Sub WriteEventLog(message As String, entryType As EventLogEntryType, isLoggingEnabled As Boolean)
        Try
            ' Nothing is written unless the caller enables logging. The source is registered under
            ' the Application log the first time it is missing.
            If isLoggingEnabled Then
                If Not EventLog.SourceExists("iDoc Sync Plugin") Then
                    EventLog.CreateEventSource("iDoc Sync Plugin", "Application")
                End If
                EventLog.WriteEntry("iDoc Sync Plugin", message, entryType)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Historical index IDs go to the queue in batches of 1,000. Unlike the document path,
    ''' errors from a batch are caught here and stop the remaining batches; the errors caught
    ''' reach the caller at the end.
    ''' </summary>
    Sub PopulateHistoricalIndexSyncQueue(iDocExportCriteria As iDocExportCriteria)
        ' A single results object is shared by every batch, so errors from all groups are reported
        ' together.
        Dim results As New iDocExportResults()
        WriteEventLog("Getting new & changed Historical Index ID's", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        Dim historicalIndexIdsToProcessList = _iDocExportDal.Value.GetNewAndChangeHistoricalIndexIdsForiDocExport(iDocExportCriteria)
        WriteEventLog("Done getting new & changed Historical Index ID's", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        ' This snapshot is taken once and passed to every batch. Rows added during this run are
        ' not in it.
        Dim currentRecords = _recordSyncQueueDal.Value.GetListOfSyncHistoricalIndexQueueItems(Nothing, True)
        Dim iLastIndex As Integer
        Dim iIndex As Integer

        ' iIndex starts at its default of 0. For 2,500 IDs the loop processes groups of 1,000,
        ' 1,000 and 500 and ends when iIndex reaches 2,500.
        If historicalIndexIdsToProcessList IsNot Nothing AndAlso historicalIndexIdsToProcessList.Any Then
            iLastIndex = historicalIndexIdsToProcessList.Count
            WriteEventLog("Loading HistoricalIndexRecordSyncQueue table with updated Historical Index records...", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
            While iIndex < iLastIndex
                Try
                    Dim listingIdsToProcessBatch = historicalIndexIdsToProcessList.Take(1000).ToList()
                    Dim indexIdsToProcessBatch = historicalIndexIdsToProcessList.Take(1000).ToList()
                    _PopulateHistoricalIndexQueueBatch(iDocExportCriteria, listingIdsToProcessBatch, currentRecords, results)
                    iIndex += indexIdsToProcessBatch.Count
                    ' Removing the processed IDs from the front lets the next Take(1000) return
                    ' the following group.
                    historicalIndexIdsToProcessList.RemoveRange(0, indexIdsToProcessBatch.Count)
                Catch exInMethod As Exception
                    WriteEventLog(exInMethod.ToString, EventLogEntryType.Error, iDocExportCriteria.EnableLogging)
                    results.Errors.Add(String.Format("{0}: Unable to export: Encountered the following error retrieving document data.", CurrentDateTime.ToString()))
                    Exit While
                End Try
            End While
            WriteEventLog("Done loading HistoricalIndexRecordSyncQueue table with updated Historical Index records...", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        End If
        ' Errors recorded by the batch methods or by this loop reach the caller as one exception,
        ' one line per error.
        If results.Errors.Any Then
            Throw New InvalidOperationException(String.Join(Environment.NewLine, results.Errors))
        End If

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestsNotApplicable)>
    Public Sub PopulateRecordSyncQueue(iDocExportCriteria As iDocExportCriteria)
        ' Shared by every batch call below, so errors from all groups reach the final check.
        Dim results As New iDocExportResults()
        WriteEventLog("Getting new & changed document ID's", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        ' Duplicate document IDs are dropped before grouping, so the same document cannot be
        ' queued twice in one run, even though the snapshot below does not change as rows are
        ' added.
        Dim documentIdsToProcessList = _iDocExportDal.Value.GetNewAndChangedDocumentIdsForiDocExport(iDocExportCriteria).Distinct.ToList
        ' This snapshot of existing document queue rows, including items checked today, is loaded
        ' once and reused for every group.
        Dim currentRecords = _recordSyncQueueDal.Value.GetListOfSyncDocumentQueueItems(Nothing, True)
        WriteEventLog("Done getting new & changed document ID's", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        Dim iLastIndex As Integer
        Dim iIndex As Integer

        If documentIdsToProcessList IsNot Nothing AndAlso documentIdsToProcessList.Any Then
            iLastIndex = documentIdsToProcessList.Count
            iIndex = 0
            WriteEventLog("Loading RecordSyncQueue table with updated Documents...", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
            ' This loop has no Try. An exception that escapes a batch call, such as the document
            ' fetch failing, ends the whole method at once, and the removals step does not run.
            While iIndex < iLastIndex
                Dim documentIdsToProcessBatch = documentIdsToProcessList.Take(1000).ToList()
                Dim processedIdsBatch = documentIdsToProcessList.Take(1000).ToList()
                ' Errors the batch method catches go into results and do not stop the loop, so
                ' later groups are still processed.
                _PopulateRecordSyncQueueBatch(iDocExportCriteria, documentIdsToProcessBatch, currentRecords, results)
                iIndex += processedIdsBatch.Count
                documentIdsToProcessList.RemoveRange(0, processedIdsBatch.Count)
            End While
            WriteEventLog("Done loading RecordSyncQueue table with updated Documents...", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        End If
        WriteEventLog("Getting document removals", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        ' Removals are looked up on every run, whether or not any new or changed documents were
        ' found.
        Dim documentListToProcessRemovals = _recordSyncQueueDal.Value.GetRemovalsForiDocSync(CDate(iDocExportCriteria.LastSyncDateTime))
        ' MoreLinq DistinctBy keeps the first entry for each DocumentId, so each removed document
        ' is queued once.
        Dim removalsWithDistinctIDs As List(Of Document) = documentListToProcessRemovals.DistinctBy(Function(res) res.DocumentId).ToList
        WriteEventLog("Done getting document removals", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        If removalsWithDistinctIDs IsNot Nothing AndAlso removalsWithDistinctIDs.Any Then
            Try
                WriteEventLog("Adding removals to queue...", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
                For Each r In removalsWithDistinctIDs
                    ' Delete rows get the current BatchId but no BatchFromDate, and each row is
                    ' inserted on its own rather than in chunks.
                    Dim add As New RecordSyncQueueEntity With {.DocumentNumber = r.Number, .DocumentID = r.DocumentId, .TypeID = SyncItemTypes.Document, .ActionID = SyncActions.Delete, .ProcessID = SyncProcesses.iDoc, .DepartmentName = r.Department, .BatchId = iDocExportCriteria.BatchId}
                    _recordSyncQueueDal.Value.AddQueueItem(add)
                Next
                WriteEventLog("Done adding removals to queue...", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
            Catch ex As Exception
                ' A removal failure stops the remaining removals. It is only logged and is not
                ' added to results, so it does not cause the exception below.
                WriteEventLog(String.Format("Error populating removals to sync queue: {0}", ex.Message), EventLogEntryType.Error, iDocExportCriteria.EnableLogging)
            End Try
        End If
        WriteEventLog("Done saving to RecordSyncQueue...", EventLogEntryType.Information, iDocExportCriteria.EnableLogging)
        ' The errors the batches caught reach the caller here, after every step has run.
        If results.Errors.Any Then
            Throw New InvalidOperationException(String.Join(Environment.NewLine, results.Errors))
        End If

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Function GetDocumentsForiDocSync(documentIdsToExport As List(Of Integer)) As List(Of Document)
        ' Returns documents for the given IDs as the data-access layer supplies them, without the
        ' queue logic of the batch methods.
        Return _iDocExportDal.Value.GetDocumentsForiDocSync(documentIdsToExport)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Function GetListOfSyncHistoricalIndexQueueItems(batchId As Integer?, includeItemsLastCheckedToday As Boolean) As List(Of HistoricalIndexRecordSyncQueueEntity)
        ' A batchId of Nothing is what PopulateHistoricalIndexSyncQueue passes to load rows for
        ' the snapshot.
        Return _recordSyncQueueDal.Value.GetListOfSyncHistoricalIndexQueueItems(batchId, includeItemsLastCheckedToday)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Function GetHistoricalIndexListingsForIdocSync(listingIds As List(Of Integer)) As List(Of HistoricalIndex)
        Return _iDocExportDal.Value.GetHistoricalIndexListingsForIdocSync(listingIds)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub UpdateHistoricalIndexListingLastModDate(listingId As Integer, modDate As Date)
        ' Writes the given date for one listing directly through iDocExportDal; no queue rows are
        ' touched.
        _iDocExportDal.Value.UpdateHistoricalIndexListingLastModDate(listingId, modDate)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub UpdateHistoricalIndexImageLastModDate(imageId As Integer, modDate As Date)
        _iDocExportDal.Value.UpdateHistoricalIndexImageLastModDate(imageId, modDate)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimplePassThrough)>
    Public Sub SetExistingQueueItemsToOne()
        ' Passes straight to iDocExportDal; no queue logic runs in this class.
        _iDocExportDal.Value.SetExistingQueueItemsToOne
    End Sub

End Class
