' Reads and writes workflow-assignment batches and their document rows through BrateNoDataContext,
' opening a new context for each call with the connection string fixed at construction. Read
' methods project batches into combo-box items, a one-row summary, or a per-document preview whose
' task, department and instrument names come from subqueries. Other methods load a batch with its
' document collection, delete a batch or one batch document by id, or insert new rows. No context
' outlives a call, so entities returned here are no longer tracked when the caller gets them.
Imports System.Data.Entity
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.POCO.Lookups

Namespace DAL
    Public Class AssignToWorkflowBatchDal
#Region "Fields"
        ''' <summary>
        ''' Set only by a constructor; every method builds its own context from it.
        ''' </summary>
        Private ReadOnly _connectionString As String

#End Region

#Region "Constructor"

        <ExcludeFromCodeCoverageAttribute()>
        Public Sub New()
            ' The parameterless constructor falls back to the PrimaryConnectionString application
            ' setting.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverageAttribute()>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Keeps batches whose Timestamp lies between StartDate and EndDate, inclusive at both
        ''' ends, ordered by BatchId. Batch 7 becomes Value 7 with DisplayText "Batch #7 - Date: "
        ''' followed by its short date in the current culture. An empty range gives an empty list,
        ''' not Nothing.
        ''' </summary>
        Public Function GetBatchListing(criteria As ReturnAndValidationBatchCriteria) As List(Of StandardComboBoxItem)

            Dim list As List(Of StandardComboBoxItem)

            Using db = New BrateNoDataContext(_connectionString)

                Dim projectedList = From batch In db.AssignToWorkflowBatchEntities
                                    Where (batch.Timestamp >= criteria.StartDate) And batch.Timestamp <= criteria.EndDate
                                    Select batch.BatchId, batch.Timestamp
                ' ToList runs the filtered, ordered query in the database. The display text below
                ' is then built in memory, because LINQ to Entities cannot translate
                ' ToShortDateString or string interpolation to SQL.
                Dim result = projectedList.OrderBy(Function(item) item.BatchId).ToList

                list = (From rs In result
                        Select New StandardComboBoxItem() With {.Value = rs.BatchId,
                        .DisplayText = $"Batch #{rs.BatchId.ToString()} - Date: {rs.Timestamp.ToShortDateString}"}).ToList

            End Using

            Return list
        End Function

        ''' <summary>
        ''' The batch's task, user, document range, department, time and number of documents, or
        ''' Nothing when no batch has this id.
        ''' </summary>
        Public Function GetBatchInformation(batchId As Integer) As AssignToWorkFlowBatchInformation
            Using context As New BrateNoDataContext(_connectionString)
                ' The task name and the document count are correlated subqueries inside one
                ' database query. TaskAssigned is Nothing when WorkflowTaskAssignedTo matches no
                ' task. DocsAssigned counts the batch-document rows carrying this BatchId.
                Return (From batch In context.AssignToWorkflowBatchEntities
                        Where batch.BatchId = batchId
                        Select New AssignToWorkFlowBatchInformation With {
                            .BatchId = batch.BatchId,
                            .TaskAssigned = context.WorkflowTaskEntities.Where(Function(task) task.TaskId = batch.WorkflowTaskAssignedTo).Select(Function(task) task.TaskName).FirstOrDefault(),
                            .Username = batch.UserName,
                            .BeginDocumentNumber = batch.FromDocument,
                            .EndDocumentNumber = batch.ToDocument,
                            .Department = batch.DepartmentName,
                            .Timestamp = batch.Timestamp,
                            .DocsAssigned = context.AssignToWorkflowBatchDocumentEntities.Count(Function(document) document.BatchId = batch.BatchId)}).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' The batch's documents in document number order: department, primary instrument, the
        ''' task each was assigned from and to, and the task it waits on now.
        ''' </summary>
        Public Function GetBatchDocumentsForPreview(batchId As Integer) As List(Of WorkflowBatchAssignmentReversalPreviewListing)
            Using context As New BrateNoDataContext(_connectionString)
                ' The inner joins drop any batch document whose batch or document row is missing.
                ' Department, Instrument and the task names come back as Nothing when no row
                ' matches. Instrument takes a primary-flagged instrument, with no order if several
                ' are flagged. CurrentWorkFlowTask comes from an event-log entry for the document
                ' that has no EventDateTime yet.
                Return (From batchDocument In context.AssignToWorkflowBatchDocumentEntities
                        Join batch In context.AssignToWorkflowBatchEntities On batchDocument.BatchId Equals batch.BatchId
                        Join document In context.DocumentEntities On batchDocument.DocumentId Equals document.DocumentId
                        Where batchDocument.BatchId = batchId
                        Order By document.DocumentNumber
                        Select New WorkflowBatchAssignmentReversalPreviewListing With {
                            .DocId = document.DocumentId,
                            .DocNumber = document.DocumentNumber,
                            .Department = context.DepartmentEntities.Where(Function(department) department.DepartmentId = document.DepartmentId).Select(Function(department) department.DepartmentName).FirstOrDefault(),
                            .Instrument = (From documentInstrument In context.DocumentInstrumentEntities
                                           Join instrument In context.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                                           Where documentInstrument.DocumentId = document.DocumentId AndAlso documentInstrument.IsPrimary
                                           Select instrument.Name).FirstOrDefault(),
                            .WorkflowTaskAssignedFrom = context.WorkflowTaskEntities.Where(Function(task) task.TaskId = batchDocument.WorkflowTaskAssignedFrom).Select(Function(task) task.TaskName).FirstOrDefault(),
                            .WorkflowTaskAssignedTo = context.WorkflowTaskEntities.Where(Function(task) task.TaskId = batch.WorkflowTaskAssignedTo).Select(Function(task) task.TaskName).FirstOrDefault(),
                            .CurrentWorkFlowTask = (From entry In context.EventLogEntities
                                                    Join task In context.WorkflowTaskEntities On entry.WorkflowTaskId Equals task.TaskId
                                                    Where entry.ItemId = document.DocumentId AndAlso Not entry.EventDateTime.HasValue
                                                    Select task.TaskName).FirstOrDefault()}).ToList()
            End Using
        End Function


        <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.IsDataContextOperation)>
        Public Function GetBatchEntityWithDocuments(batchId As Integer) As AssignToWorkflowBatchEntity

            Dim batchEntity As AssignToWorkflowBatchEntity

            Using db = New BrateNoDataContext(_connectionString)
                Dim projectedBatch = From be In db.AssignToWorkflowBatchEntities
                                     Where be.BatchId = batchId
                                     Select be
                ' Include fills the AssignToWorkflowBatchDocuments collection in the same query,
                ' so it is already loaded when the context is disposed and the entity is returned.
                projectedBatch = projectedBatch.Include("AssignToWorkflowBatchDocuments")

                ' Nothing when no batch has this id; an exception if more than one row matches.
                batchEntity = projectedBatch.SingleOrDefault

            End Using

            Return batchEntity
        End Function

        ''' <summary>
        ''' Deletes the batch row with this id and does nothing when there is none. Whether its
        ''' document rows go too depends on the model's relationship settings.
        ''' </summary>
        Public Sub RemoveBatch(batchId As Integer)

            Using db = New BrateNoDataContext(_connectionString)
                Dim projectedBatch = From be In db.AssignToWorkflowBatchEntities
                                     Where be.BatchId = batchId
                                     Select be

                ' The row is loaded first because DbSet.Remove needs a tracked entity rather than
                ' an id.
                Dim retVal = projectedBatch.SingleOrDefault

                ' With no match, SaveChanges is skipped, so a missing id is not an error.
                If (Not retVal Is Nothing) Then
                    db.AssignToWorkflowBatchEntities.Remove(retVal)
                    db.SaveChanges()
                End If

            End Using

        End Sub

        ''' <summary>
        ''' Deletes a single batch-document row by its own BatchDocumentId, not by batch id. It
        ''' follows the same load-then-remove steps as RemoveBatch and is a no-op for an unknown id.
        ''' </summary>
        Public Sub RemoveBatchDocument(batchDocumentId As Integer)

            Using db = New BrateNoDataContext(_connectionString)
                Dim projectedBatchDoc = From be In db.AssignToWorkflowBatchDocumentEntities
                                        Where be.BatchDocumentId = batchDocumentId
                                        Select be

                Dim retVal = projectedBatchDoc.SingleOrDefault

                If (Not retVal Is Nothing) Then
                    db.AssignToWorkflowBatchDocumentEntities.Remove(retVal)
                    db.SaveChanges()
                End If

            End Using

        End Sub

        ''' <summary>
        ''' Add marks the entity as Added, so SaveChanges always inserts a row and never updates an
        ''' existing one.
        ''' </summary>
        Public Sub SaveBatchDocument(assignToWorkflowBatchDocumentEntity As AssignToWorkflowBatchDocumentEntity)

            Using db = New BrateNoDataContext(_connectionString)
                db.AssignToWorkflowBatchDocumentEntities.Add(assignToWorkflowBatchDocumentEntity)
                db.SaveChanges()
            End Using

        End Sub

        ''' <summary>
        ''' Add also marks related entities reachable from the batch as Added, so a batch and its
        ''' filled document collection are inserted in one SaveChanges.
        ''' </summary>
        <ExcludeFromCodeCoverageAttribute(ExcludeFromCodeCoverageReasons.IsDataContextOperation)>
        Public Sub SaveBatchEntity(batchEntity As AssignToWorkflowBatchEntity)

            Using db = New BrateNoDataContext(_connectionString)
                db.AssignToWorkflowBatchEntities.Add(batchEntity)
                db.SaveChanges()
            End Using

        End Sub

#End Region

    End Class

End Namespace
