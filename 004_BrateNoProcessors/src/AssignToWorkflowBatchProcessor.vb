' Reverses a workflow batch assignment document by document, and supplies batch lookups for
' selection and preview. ReverseBatch loads the batch with its documents and trims each document's
' event log back to its recorded point. It then logs the change, removes the batch-document row
' and publishes progress, and deletes the batch once every document is done. Cancellation comes
' through the event aggregator: the constructors subscribe a handler that sets _isCancelling, and
' ReverseBatch unsubscribes it in its Finally block. An instance therefore reacts to cancellation
' for one reversal run only.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Events
Imports BrateNo.DataAccess.DAL

Public Class AssignToWorkflowBatchProcessor
  Private ReadOnly _connectionString As String
  Private ReadOnly _assignToWorkflowBatchDal As AssignToWorkflowBatchDal
  Private ReadOnly _documentDal As DocumentDal
  ''' <summary>
  ''' Set by the cancel event and never cleared, so once set, later ReverseBatch calls on this
  ''' instance stop before the first document.
  ''' </summary>
  Private _isCancelling As Boolean

#Region "Constructors"
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicConstructor)>
  Public Sub New()
    _assignToWorkflowBatchDal = New AssignToWorkflowBatchDal()
    _documentDal = New DocumentDal()
    AlbeTecModule.BrateNoEventAggregator.GetEvent(Of ReturnAndValidateReversalBackgroundWorkerCancelled)().Subscribe(AddressOf _ReversalProcessCancelled)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicConstructor)>
  Public Sub New(connectionString As String)
    _connectionString = connectionString
    _assignToWorkflowBatchDal = New AssignToWorkflowBatchDal(connectionString)
    _documentDal = New DocumentDal(connectionString)
    AlbeTecModule.BrateNoEventAggregator.GetEvent(Of ReturnAndValidateReversalBackgroundWorkerCancelled)().Subscribe(AddressOf _ReversalProcessCancelled)
  End Sub

#End Region

#Region "Standard Calls"
  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetBatchInformation(batchId As Integer) As AssignToWorkFlowBatchInformation
    Return _assignToWorkflowBatchDal.GetBatchInformation(batchId)
  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Function GetBatchListing(criteria As ReturnAndValidationBatchCriteria) As List(Of StandardComboBoxItem)
    Dim listing As List(Of StandardComboBoxItem) = _assignToWorkflowBatchDal.GetBatchListing(criteria)
    ' The prompt row has value 0 and always sits at index 0, ahead of the DAL's batches.
    listing.Insert(0, New StandardComboBoxItem(0, "Select Batch"))
    Return listing
  End Function

  ''' <summary>
  ''' Returns how many documents were reversed and whether the run was cancelled. A cancelled run
  ''' keeps the batch and its remaining documents, so it can be run again.
  ''' </summary>
  Public Function ReverseBatch(args As ReverseBatchArgs) As AssignToWorkflowBatchReversalResponse
    Dim response As AssignToWorkflowBatchReversalResponse = New AssignToWorkflowBatchReversalResponse
    Dim deleteBatch As Boolean = True

    Try
      Dim batchEntity As AssignToWorkflowBatchEntity = _assignToWorkflowBatchDal.GetBatchEntityWithDocuments(args.BatchId)

      ' Built from _connectionString, which only the connection-string constructor sets.
      Dim eventLogDal = New EventLogDal(_connectionString)
      Dim workflowDal = New WorkflowDal(_connectionString)

      ' All tasks are loaded once so task names can be resolved in memory for every document.
      Dim allWorkflowTasks = workflowDal.GetWorkflowTasks(New WorkflowTaskCriteria)

      For Each batchDocEntity In batchEntity.AssignToWorkflowBatchDocuments

        ' Checked before each document, so a document already started always completes its log,
        ' removal and progress steps.
        If _isCancelling Then
          response.WasCancelled = True
          Exit For
        End If

        ' Event-log entries after the document's LastEventLogId, tied to its previous task, are
        ' removed first, before the "Modified" entry below is added.
        eventLogDal.RemoveItemsAfter(batchDocEntity.DocumentId, batchDocEntity.LastEventLogId, batchDocEntity.WorkflowTaskAssignedFrom)

        Dim eventLogEntity = New EventLogEntity() With {
          .EntryDateTime = Now,
          .EventDateTime = Now,
          .ItemId = batchDocEntity.DocumentId,
          .ItemType = 9,  'Document
          .UserId = args.UserID,
          .Workstation = args.Workstation,
          .Title = "Modified"
        }

        Dim taskNameAssignedFrom As String
        If batchDocEntity.WorkflowTaskAssignedFrom.HasValue Then
          taskNameAssignedFrom = allWorkflowTasks.SingleOrDefault(Function(task) task.TaskId = batchDocEntity.WorkflowTaskAssignedFrom.Value).TaskName
        Else
          taskNameAssignedFrom = "Unassigned"
        End If

        ' The assigned-to task belongs to the batch, so this name is the same for every document.
        Dim taskNameAssignedTo = allWorkflowTasks.SingleOrDefault(Function(task) task.TaskId = batchEntity.WorkflowTaskAssignedTo).TaskName

        eventLogEntity.Details = $"Batch Assignment reversed through Workflow Batch Assignment Reversal Tool. Workflow task changed from {taskNameAssignedTo} to {taskNameAssignedFrom}."
        eventLogDal.AddEventLogEntity(eventLogEntity, Nothing)

        _assignToWorkflowBatchDal.RemoveBatchDocument(batchDocEntity.BatchDocumentId)

        'First param cast to int so we don't trip the "Exit Sub" in the event handler
        AlbeTecModule.BrateNoEventAggregator.GetEvent(Of ReverseWorkflowBatchAssignmentBackgroundWorkerReportedProgress).Publish(0)
        response.AssignmentsReversed += 1

      Next

      ' The batch row is removed only when the loop ran to the end without cancellation.
      If response.WasCancelled = False AndAlso deleteBatch Then
        _assignToWorkflowBatchDal.RemoveBatch(batchEntity.BatchId)
      End If
    Finally
      ' Runs even if a step throws, ending this instance's cancel subscription after any single
      ' ReverseBatch call.
      AlbeTecModule.BrateNoEventAggregator.GetEvent(Of ReturnAndValidateReversalBackgroundWorkerCancelled).Unsubscribe(AddressOf _ReversalProcessCancelled)
    End Try

    Return response

  End Function

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
  Public Sub SaveBatchEntity(batchEntity As AssignToWorkflowBatchEntity)
    _assignToWorkflowBatchDal.SaveBatchEntity(batchEntity)
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.BasicConstructor)>
  Private Sub _ReversalProcessCancelled(obj As Boolean)
    _isCancelling = True
  End Sub

  ''' <summary>
  ''' Returns the DAL's preview rows for the batch id in args.
  ''' </summary>
  Public Function GetBatchForPreview(args As WorkflowBatchAssignmentReversalPreviewArgs) As List(Of WorkflowBatchAssignmentReversalPreviewListing)
    Dim information = _assignToWorkflowBatchDal.GetBatchInformation(args.BatchId)
    Return _assignToWorkflowBatchDal.GetBatchDocumentsForPreview(args.BatchId)
  End Function
#End Region

End Class
