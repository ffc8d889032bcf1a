' Reads and writes two Entity Framework sync queues: the document/image queue and the
' historical-index queue. Every method opens its own data context from the stored connection
' string, saves inside it and disposes it, so entities returned to callers are detached. Callers
' take the next batch number, add items under it, read pending items by batch and check date, then
' either remove them or mark one as checked while deleting the others. Event log queries detect
' removal flags, and private helpers build a removal document from an event log entry.
Imports System.Data.Entity
Imports BrateNo.Common
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
  Public Class RecordSyncQueueDal

    ''' <summary>
    ''' Connection string handed to every BrateNoDataContext this class creates; it is set only by
    ''' the constructors.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CoverageNotSupported)>
    Public Sub New()
      _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CoverageNotSupported)>
    Public Sub New(connectionString As String)
      Me._connectionString = connectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PureDataPass)>
    Public Sub AddQueueItem(queueItem As RecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        context.RecordSyncQueueEntities.Add(queueItem)
        context.SaveChanges()
      End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PureDataPass)>
    Public Sub AddQueueItems(queueItems As List(Of RecordSyncQueueEntity))
      Using context As New BrateNoDataContext(_connectionString)
        context.RecordSyncQueueEntities.AddRange(queueItems)
        context.SaveChanges()
      End Using
    End Sub

    ''' <summary>
    ''' Returns one more than the highest BatchId in the document queue; for example, a highest
    ''' BatchId of 7 gives 8. An empty table makes SingleOrDefault yield 0, so the first batch is 1.
    ''' </summary>
    Public Function GetNextDocumentSyncBatch() As Integer
      Dim lastBatchId As Integer
      Using context As New BrateNoDataContext(_connectionString)
        lastBatchId = context.RecordSyncQueueEntities.Select(Function(rsq) rsq.BatchId).OrderByDescending(Function(r) r).Take(1).SingleOrDefault
      End Using

      Return lastBatchId + 1
    End Function

    ''' <summary>
    ''' Same derivation as GetNextDocumentSyncBatch, but over the historical-index queue; the two
    ''' tables number their batches independently.
    ''' </summary>
    Public Function GetNextHistoricalIndexSyncBatch() As Integer
      Dim lastBatchId As Integer
      Using context As New BrateNoDataContext(_connectionString)
        lastBatchId = context.HistoricalIndexRecordSyncQueueEntities.Select(Function(rsq) rsq.BatchId).OrderByDescending(Function(r) r).Take(1).SingleOrDefault
      End Using

      Return lastBatchId + 1
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PureDataPass)>
    Public Sub AddHistoricalIndexQueueItems(queueItems As List(Of HistoricalIndexRecordSyncQueueEntity))
      Using context As New BrateNoDataContext(_connectionString)
        context.HistoricalIndexRecordSyncQueueEntities.AddRange(queueItems)
        context.SaveChanges()
      End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsExternal)>
    Public Sub DeleteQueueItem(queueRecord As RecordSyncQueueEntity)
      Dim foundRecord As RecordSyncQueueEntity = Nothing
      Using context As New BrateNoDataContext(_connectionString)
        If queueRecord.TypeID = SyncItemTypes.Document Then
          foundRecord = context.RecordSyncQueueEntities.Where(Function(recordSyncQueueEntity) _
                                                                 recordSyncQueueEntity.DocumentID = queueRecord.DocumentID _
                                                                 And Not recordSyncQueueEntity.ImageID.HasValue).SingleOrDefault
        ElseIf queueRecord.TypeID = SyncItemTypes.Image AndAlso queueRecord.ImageID.HasValue Then
          foundRecord = context.RecordSyncQueueEntities.Where(Function(recordSyncQueueEntity) _
                                                                 recordSyncQueueEntity.DocumentID = queueRecord.DocumentID _
                                                                 And recordSyncQueueEntity.ImageID = queueRecord.ImageID.Value).SingleOrDefault
        End If
        ' A missing row is not an error; the call just returns without saving.
        If foundRecord IsNot Nothing Then
          context.RecordSyncQueueEntities.Remove(foundRecord)
          context.SaveChanges()
        End If
      End Using
    End Sub

    ''' <summary>
    ''' Builds the query step by step and runs it once at ToList, so both filters are applied in the
    ''' database. A batchId of Nothing returns every batch.
    ''' </summary>
    Public Function GetListOfSyncDocumentQueueItems(batchId As Integer?, includeItemsLastCheckedToday As Boolean) As List(Of RecordSyncQueueEntity)
      Dim resultCollection As New List(Of RecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        Dim resultQueryable = From recordSyncQueueEntity In context.RecordSyncQueueEntities
                              Select recordSyncQueueEntity
        If batchId.HasValue Then
          resultQueryable = resultQueryable.Where(Function(e) e.BatchId = batchId.Value)
        End If
        ' When False, keeps only rows never checked (LastCheckedDate is Nothing) or checked before
        ' startOfToday, so items already handled today are skipped.
        If Not includeItemsLastCheckedToday Then
          Dim startOfToday As Date = Now.Date.BeginningOfDay
          resultQueryable = resultQueryable.Where(Function(r) Not r.LastCheckedDate.HasValue OrElse r.LastCheckedDate.Value < startOfToday)
        End If
        resultCollection = resultQueryable.ToList
      End Using

      Return resultCollection
    End Function

    ''' <summary>
    ''' Mirror of GetListOfSyncDocumentQueueItems for the historical-index queue, with the same
    ''' batch and last-checked filters.
    ''' </summary>
    Public Function GetListOfSyncHistoricalIndexQueueItems(batchId As Integer?, includeItemsLastCheckedToday As Boolean) As List(Of HistoricalIndexRecordSyncQueueEntity)
      Dim resultCollection As New List(Of HistoricalIndexRecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        Dim resultQueryable = From recordSyncQueueEntity In context.HistoricalIndexRecordSyncQueueEntities
                              Select recordSyncQueueEntity
        If batchId.HasValue Then
          resultQueryable = resultQueryable.Where(Function(e) e.BatchId = batchId.Value)
        End If
        If Not includeItemsLastCheckedToday Then
          Dim startOfToday As Date = Now.Date.BeginningOfDay
          resultQueryable = resultQueryable.Where(Function(r) Not r.LastCheckedDate.HasValue OrElse r.LastCheckedDate.Value < startOfToday)
        End If
        resultCollection = resultQueryable.ToList
      End Using

      Return resultCollection
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsExternal)>
    Public Sub RemoveDocumentSyncQueueRecords(queueRecordIds As List(Of Integer))
      Dim removeList As List(Of RecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        removeList = (From recordSyncQueueEntity In context.RecordSyncQueueEntities
                      Where queueRecordIds.Contains(recordSyncQueueEntity.RecordSyncID)
                      Select recordSyncQueueEntity).ToList
        context.RecordSyncQueueEntities.RemoveRange(removeList)
        context.SaveChanges()
      End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsExternal)>
    Public Sub RemoveHistoricalIndexSyncQueueRecords(queueRecordIds As List(Of Integer))
      Dim removeList As List(Of HistoricalIndexRecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        removeList = (From syncQueueEntity In context.HistoricalIndexRecordSyncQueueEntities
                      Where queueRecordIds.Contains(syncQueueEntity.RecordSyncID)
                      Select syncQueueEntity).ToList
        context.HistoricalIndexRecordSyncQueueEntities.RemoveRange(removeList)
        context.SaveChanges()
      End Using
    End Sub

    ''' <summary>
    ''' Reseeds each queue table's identity from its current highest RecordSyncID plus one; for
    ''' example, a highest id of 120 passes 121 to DBCC CHECKIDENT. An empty table gives 0, so it
    ''' passes 1.
    ''' </summary>
    Public Sub ResetIdentitySeedsInQueueTables()
      Using context As New BrateNoDataContext(_connectionString)
        Dim highestDocumentSyncRecordSyncID As Long = (From syncQueueEntity In context.RecordSyncQueueEntities
                                                       Order By syncQueueEntity.RecordSyncID Descending
                                                       Select syncQueueEntity.RecordSyncID).Take(1).SingleOrDefault
        Dim highestHistoricalIndexRecordSyncID As Long = (From syncQueueEntity In context.HistoricalIndexRecordSyncQueueEntities
                                                          Order By syncQueueEntity.RecordSyncID Descending
                                                          Select syncQueueEntity.RecordSyncID).Take(1).SingleOrDefault
        ' The values put into the command text are numbers computed above, not caller input. DBCC
        ' CHECKIDENT is a SQL Server command.
        context.Database.ExecuteSqlCommand($"DBCC CHECKIDENT ('[RecordSyncQueue]', RESEED, {highestDocumentSyncRecordSyncID + 1});")
        context.Database.ExecuteSqlCommand($"DBCC CHECKIDENT ('[HistoricalIndexRecordSyncQueue]', RESEED, {highestHistoricalIndexRecordSyncID + 1});")
      End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsExternal)>
    Public Sub UpdateRecordSyncQueue(foundRecord As RecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        context.RecordSyncQueueEntities.Attach(foundRecord)
        context.Entry(foundRecord).State = EntityState.Modified
        context.SaveChanges()
      End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsExternal)>
    Public Sub UpdateHistoricalIndexRecordSyncQueue(foundRecord As HistoricalIndexRecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        context.HistoricalIndexRecordSyncQueueEntities.Attach(foundRecord)
        context.Entry(foundRecord).State = EntityState.Modified
        context.SaveChanges()
      End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsExternal)>
    Public Sub MarkHistoricalIndexSyncQueueItemAsChecked(syncQueueEntity As HistoricalIndexRecordSyncQueueEntity, queueRecordIds As List(Of Integer), message As String)
      Dim removeList As List(Of HistoricalIndexRecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        removeList = (From recordSyncQueueEntity In context.HistoricalIndexRecordSyncQueueEntities
                      Where queueRecordIds.Contains(recordSyncQueueEntity.RecordSyncID) _
                      AndAlso Not recordSyncQueueEntity.RecordSyncID = syncQueueEntity.RecordSyncID
                      Select recordSyncQueueEntity).ToList
        context.HistoricalIndexRecordSyncQueueEntities.RemoveRange(removeList)
        ' The deletions are committed by this first save, before the kept row is reloaded and
        ' stamped; a failure in the second save leaves them in place.
        context.SaveChanges()
        Dim foundRecord = (From recordSyncQueueEntity In context.HistoricalIndexRecordSyncQueueEntities
                           Where recordSyncQueueEntity.RecordSyncID = syncQueueEntity.RecordSyncID
                           Select recordSyncQueueEntity).SingleOrDefault
        ' If the kept row no longer exists, only the deletions take effect.
        If foundRecord IsNot Nothing Then
          foundRecord.LastCheckedDate = Now
          foundRecord.ResponseMessage = message
          context.SaveChanges()
        End If
      End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CallsExternal)>
    Public Sub MarkDocumentSyncQueueItemAsChecked(queueRecord As RecordSyncQueueEntity, queueRecordIds As List(Of Integer), message As String)
      Dim removeList As List(Of RecordSyncQueueEntity)
      Using context As New BrateNoDataContext(_connectionString)
        removeList = (From recordSyncQueueEntity In context.RecordSyncQueueEntities
                      Where queueRecordIds.Contains(recordSyncQueueEntity.RecordSyncID) _
                      AndAlso Not recordSyncQueueEntity.RecordSyncID = queueRecord.RecordSyncID
                      Select recordSyncQueueEntity).ToList
        context.RecordSyncQueueEntities.RemoveRange(removeList)
        context.SaveChanges()
        Dim foundRecord = (From recordSyncQueueEntity In context.RecordSyncQueueEntities
                           Where recordSyncQueueEntity.RecordSyncID = queueRecord.RecordSyncID
                           Select recordSyncQueueEntity).SingleOrDefault
        If foundRecord IsNot Nothing Then
          foundRecord.LastCheckedDate = Now
          foundRecord.ResponseMessage = message
          context.SaveChanges()
        End If
      End Using
    End Sub

    ''' <summary>
    ''' True when another event log entry for this document has a title containing either removal
    ''' phrase. The entry with eventLogIdToIgnore is excluded so that the caller's own entry does
    ''' not count.
    ''' </summary>
    Public Function IsDocFlaggedForiDocRemoval(documentID As Integer, eventLogIdToIgnore As Integer) As Boolean
      Dim foundRemovalRecord As Boolean = False
      Using context As New BrateNoDataContext(_connectionString)
        Dim resultList = From eventLogEntity In context.EventLogEntities
                         Where (eventLogEntity.Title.Contains("Flagged For Removal") OrElse eventLogEntity.Title.Contains("Document Deleted")) _
                           AndAlso eventLogEntity.ItemId = documentID AndAlso Not eventLogEntity.EntryId = eventLogIdToIgnore
                         Select eventLogEntity
        foundRemovalRecord = resultList.Any
      End Using
      Return foundRemovalRecord
    End Function

    ''' <summary>
    ''' Builds a removal document from an event log entry: DocumentId from ItemId and Number from
    ''' the helper below. For "flagged for removal" titles (matched case-insensitively), the
    ''' department comes from the document's department in the database. Otherwise, or if that gives
    ''' nothing, it comes from the token after "dept:" in Details. Example: Details "Deleted AB-9
    ''' dept: HR" gives Number "AB-9" and Department "HR".
    ''' </summary>
    Private Function _CreateRemovalDocument(eventLog As EventLogEntity) As Common.iDocSync.Document
      ' Splits on single spaces, so repeated spaces produce empty tokens that shift token
      ' positions.
      Dim detailElements As String() = eventLog.Details.Split(" "c)
      Dim resultDoc As Common.iDocSync.Document
      resultDoc = New Common.iDocSync.Document With {
          .DocumentId = eventLog.ItemId,
          .Number = _DetermineDocumentNumberFromRemovalEventLogEntry(eventLog)
      }
      If eventLog.Title.ToLower.Contains("flagged for removal") Then
        Using context As New BrateNoDataContext(_connectionString)
          resultDoc.Department = (From de In context.DepartmentEntities
                                  Join doc In context.DocumentEntities On de.DepartmentId Equals doc.DepartmentId
                                  Where doc.DocumentId = eventLog.ItemId
                                  Select de.DepartmentName).SingleOrDefault
        End Using
      End If
      If String.IsNullOrWhiteSpace(resultDoc.Department) Then
        Dim i As Integer = 0
        For Each s In detailElements
          ' The length check stops an index error when "dept:" is the last token; the department
          ' then stays empty.
          If s.Equals("dept:", StringComparison.OrdinalIgnoreCase) _
             AndAlso detailElements.Length > i + 1 Then

            resultDoc.Department = detailElements(i + 1)
            Exit For
          End If
          i += 1
        Next
      End If
      Return resultDoc
    End Function

    ''' <summary>
    ''' For flagged-for-removal titles, the number is Details with the "Flagged for iDoc Removal:"
    ''' prefix removed (case-sensitively) and trimmed; for example, "Flagged for iDoc Removal:
    ''' AB-55" gives "AB-55". For other titles it is the second space-separated token, or an empty
    ''' string if there is none.
    ''' </summary>
    Private Function _DetermineDocumentNumberFromRemovalEventLogEntry(eventLog As EventLogEntity) As String
      Dim resultDocNumber As String = String.Empty
      Dim detailsElements As String() = eventLog.Details.Split(" "c) ' used for non-flagged for removal events
      If eventLog.Title.ToLower.Contains("flagged for removal") Then
        resultDocNumber = eventLog.Details.Replace("Flagged for iDoc Removal:", String.Empty).Trim
      Else
        If detailsElements.Length > 1 Then
          resultDocNumber = detailsElements(1)
        End If
      End If
      Return resultDocNumber
    End Function

  End Class
End Namespace
