' Undoes the return and validation dates recorded for a batch of documents and builds preview rows
' for such a batch. ReverseBatch walks the batch's Return documents first, then its Validate
' documents. For each one it restores the stored original date, removes the document from the
' batch, writes an event-log entry and publishes a progress event. The constructors subscribe to a
' cancellation event whose handler sets _isCancelling, which both loops check before each
' document. ReverseBatch unsubscribes in its Finally block, so the instance hears cancellation
' only until its first reversal ends.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.DataAccess.DAL

Public Class ReturnAndValidationBatchesProcessor
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used, yet ReverseBatch still passes it
    ''' to the EventLogDal and ImageDal it creates.
    ''' </summary>
    Private ReadOnly _connectionString As String
    Private ReadOnly _returnAndValidationBatchesDal As ReturnAndValidationBatchesDal
    Private ReadOnly _documentDal As DocumentDal
#Region "Shared Objects"
    ''' <summary>
    ''' Raised by _ReversalProcessCancelled and read by ReverseBatch before each document; the shown
    ''' code only ever sets it to True.
    ''' </summary>
    Private _isCancelling As Boolean
#End Region
#Region "Constructors"
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CodeDoesNotRequireUnitTesting)>
    Public Sub New()
        _returnAndValidationBatchesDal = New ReturnAndValidationBatchesDal
        _documentDal = New DocumentDal
        ' Registers the handler that lets a background cancellation stop ReverseBatch between
        ' documents.
        BrateNoEventAggregator.GetEvent(Of ReturnAndValidateReversalBackgroundWorkerCancelled).Subscribe(AddressOf _ReversalProcessCancelled)
    End Sub
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CodeDoesNotRequireUnitTesting)>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
        _returnAndValidationBatchesDal = New ReturnAndValidationBatchesDal(connectionString)
        _documentDal = New DocumentDal(connectionString)
        BrateNoEventAggregator.GetEvent(Of ReturnAndValidateReversalBackgroundWorkerCancelled).Subscribe(AddressOf _ReversalProcessCancelled)
    End Sub
#End Region
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessPassThrough)>
    Public Function GetBatchForPreview(args As ReturnValidateBatchReversalPreviewArgs) As List(Of ReturnAndValidatePreviewListingEntity)
        Dim batchInfo As ReturnAndValidationBatchInformation = _returnAndValidationBatchesDal.GetBatchInformation(args.BatchId)
        Dim documentsInBatch As List(Of ReturnValidationBatchDocumentEntity) = _returnAndValidationBatchesDal.GetBatchDocumentsForPreview(args)

        Dim documentPreviewList As List(Of ReturnAndValidatePreviewListingEntity) = documentsInBatch. _
            Select(Function(doc) New ReturnAndValidatePreviewListingEntity With {
                   .DocumentNumber = _documentDal.GetDocumentNumberForDocumentID(doc.DocumentId),
                   .PaddedDocumentNumber = _documentDal.GetDocumentNumberForDocumentID(doc.DocumentId).PadLeft(20, "0"c),
                    .NewDate = If(doc.Type = "Return",
                                  batchInfo.NewReturnDate,
                                  If(doc.Type = "Validate",
                                     batchInfo.NewValidationDate,
                                     Nothing)),
                    .OriginalDate = If(doc.Type = "Return",
                                       doc.OriginalReturnDate,
                                       If(doc.Type = "Validate",
                                          doc.OriginalValidationDate,
                                          Nothing)),
                   .RecordDate = _documentDal.GetDocumentEntity(doc.DocumentId, False).DateRecorded,
                   .Volcert = _documentDal.GetPrimaryDocumentInstrumentEntity(doc.DocumentId, False).VolCert,
                   .Book = _documentDal.GetPrimaryDocumentInstrumentEntity(doc.DocumentId, False).Book,
                   .Page = _documentDal.GetPrimaryDocumentInstrumentEntity(doc.DocumentId, False).Page,
                   .Type = doc.Type
                }).ToList

        Return documentPreviewList

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessPassThrough)>
    Public Function GetBatchInformation(batchId As Integer) As ReturnAndValidationBatchInformation
        Return _returnAndValidationBatchesDal.GetBatchInformation(batchId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessPassThrough)>
    Public Function GetBatchListing(criteria As ReturnAndValidationBatchCriteria) As List(Of StandardComboBoxItem)
        Dim batchListing As List(Of StandardComboBoxItem) = _returnAndValidationBatchesDal.GetBatchListing(criteria)
        ' Puts a placeholder item with value 0 at index 0 so a combo box opens with no real batch
        ' chosen.
        batchListing.Insert(0, New StandardComboBoxItem(0, "Select Batch"))
        Return batchListing
    End Function

    ''' <summary>
    ''' Returns how many returns and validations were reversed and whether cancellation stopped the
    ''' run. The batch record is deleted only when every document type present was requested and no
    ''' cancellation occurred. For example, a batch with 3 returns and 2 validations, run with only
    ''' ReverseReturns set, gives ReturnsReversed = 3 and keeps the batch with its 2 validations.
    ''' Exceptions are not caught, so they reach the caller without a response.
    ''' </summary>
    Public Function ReverseBatch(args As ReverseBatchArgs) As ReturnAndValidateReversalResponse
        Dim response As New ReturnAndValidateReversalResponse
        Try
            Dim batchEntity As ReturnValidationBatchEntity = _returnAndValidationBatchesDal.GetBatchEntityWithDocuments(args.BatchId)
            ' These flags decide whether a skipped type leaves the batch partly reversed; an empty
            ' batch has neither, so it is deleted outright.
            Dim _HasReturns As Boolean = batchEntity.BatchDocuments.Any(Function(doc) doc.Type.Equals("Return", StringComparison.OrdinalIgnoreCase))
            Dim _HasValidations As Boolean = batchEntity.BatchDocuments.Any(Function(doc) doc.Type.Equals("Validate", StringComparison.OrdinalIgnoreCase))

            Dim _entireBatchReversed As Boolean = True

            Dim _eventLogDal As New EventLogDal(_connectionString)

            If args.ReverseReturns AndAlso _HasReturns Then
                ' The matching documents are copied to a list before the loop, which then removes
                ' them from the batch one by one.
                For Each document In batchEntity.BatchDocuments.Where(Function(doc) doc.Type = "Return").ToList()
                    If Not _isCancelling Then
                        Dim docEntity As DocumentEntity = _documentDal.GetDocumentEntity(document.DocumentId, False)
                        Dim eventLogEntity As New EventLogEntity

                        ' Text for the log describing the document's current return date: "NULL"
                        ' when it has none, or "Unknown" when the document entity could not be
                        ' loaded.
                        Dim originalReturnDate = If(docEntity IsNot Nothing,
                                                    If(docEntity.DateReturned.HasValue,
                                                       docEntity.DateReturned.Value.ToString,
                                                       "NULL"),
                                                    "Unknown")
                        ' The date being restored is the one saved when the document was added to
                        ' the batch; no saved date restores an empty value.
                        Dim newReturnDate = If(document.OriginalReturnDate.HasValue,
                                               document.OriginalReturnDate.Value.ToString,
                                               "NULL")

                        eventLogEntity.EntryDateTime = Now
                        eventLogEntity.EventDateTime = Now
                        eventLogEntity.ItemId = document.DocumentId
                        eventLogEntity.ItemType = EventItemTypes.Document
                        eventLogEntity.UserId = args.UserID
                        eventLogEntity.Workstation = args.Workstation
                        eventLogEntity.Title = "Modified"
                        eventLogEntity.Details = $"Return reversed through Return & Validation Reversal Tool. Returned date changed from {originalReturnDate} to {newReturnDate}."

                        ' The date is restored before the batch link is removed and the log
                        ' written, so a failure on this call leaves the document still in the
                        ' batch.
                        _documentDal.UpdateDateReturned(document.DocumentId, document.OriginalReturnDate, args.UserID)
                        _returnAndValidationBatchesDal.RemoveBatchDocument(document)
                        _eventLogDal.AddEventLogEntity(eventLogEntity)
                        ' Each reversed document publishes one progress event; the payload is
                        ' always 0, so subscribers can only count events.
                        BrateNoEventAggregator.GetEvent(Of ReverseReturnAndValidateBackgroundWorkerReportedProgress).Publish(0)
                        response.ReturnsReversed += 1
                    Else
                        ' Documents already handled stay reversed; the flag also skips the
                        ' validation pass and the batch deletion below.
                        response.WasCancelled = True
                        Exit For
                    End If
                Next
            ElseIf _HasReturns Then
                ' Returns exist but were not requested, so the batch must survive for a later run.
                _entireBatchReversed = False
            End If

            If Not response.WasCancelled Then
                If args.ReverseValidations AndAlso _HasValidations Then
                    ' Same sequence as the return loop, plus an image timestamp update for each
                    ' validated document.
                    For Each document In batchEntity.BatchDocuments.Where(Function(doc) doc.Type = "Validate").ToList()
                        If Not _isCancelling Then
                            Dim docEntity As DocumentEntity = _documentDal.GetDocumentEntity(document.DocumentId, False)
                            Dim eventLogEntity As New EventLogEntity

                            Dim originalValidationDate = If(docEntity IsNot Nothing,
                                                        If(docEntity.ValidatedDate.HasValue,
                                                           docEntity.ValidatedDate.Value.ToString,
                                                           "NULL"),
                                                        "Unknown")
                            Dim newValidationDate = If(document.OriginalValidationDate.HasValue,
                                                       document.OriginalValidationDate.Value.ToString,
                                                       "NULL")

                            eventLogEntity.EntryDateTime = Now
                            eventLogEntity.EventDateTime = Now
                            eventLogEntity.ItemId = document.DocumentId
                            eventLogEntity.ItemType = EventItemTypes.Document
                            eventLogEntity.UserId = args.UserID
                            eventLogEntity.Workstation = args.Workstation
                            eventLogEntity.Title = "Modified"
                            eventLogEntity.Details = $"Validation reversed through Return & Validation Reversal Tool. Validation date changed from {originalValidationDate} to {newValidationDate}."

                            _documentDal.UpdateValidationDate(document.DocumentId, document.OriginalValidationDate, args.UserID)
                            ' Marks every image of the document as modified now after its
                            ' validation date changes; a new ImageDal is created for each
                            ' document.
                            Dim _imageDal As New ImageDal(_connectionString)
                            _imageDal.UpdateLastModifiedDateToNowOnAllImagesForDocument(document.DocumentId)

                            _returnAndValidationBatchesDal.RemoveBatchDocument(document)
                            _eventLogDal.AddEventLogEntity(eventLogEntity)
                            BrateNoEventAggregator.GetEvent(Of ReverseReturnAndValidateBackgroundWorkerReportedProgress).Publish(0)
                            response.ValidationsReversed += 1
                        Else
                            response.WasCancelled = True
                            Exit For
                        End If
                    Next
                ElseIf _HasValidations Then
                    ' Validations exist but were not requested, so the batch is kept.
                    _entireBatchReversed = False
                End If
            End If

            If Not response.WasCancelled Then
                If _entireBatchReversed Then
                    ' Reached only when no requested pass was cancelled and no present type was
                    ' skipped.
                    _returnAndValidationBatchesDal.RemoveBatch(batchEntity.BatchId)
                End If
            End If
        Finally
            ' Runs on success, cancellation or exception, detaching the handler subscribed in the
            ' constructor.
            BrateNoEventAggregator.GetEvent(Of ReturnAndValidateReversalBackgroundWorkerCancelled).Unsubscribe(AddressOf _ReversalProcessCancelled)
        End Try

        Return response
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessPassThrough)>
    Public Sub SaveBatchEntity(batchEntity As ReturnValidationBatchEntity)
        _returnAndValidationBatchesDal.SaveBatchEntity(batchEntity)
    End Sub

#Region "Private Methods"
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CodeDoesNotRequireUnitTesting)>
    Private Sub _ReversalProcessCancelled(obj As Boolean)
        _isCancelling = True
    End Sub

#End Region
End Class
