' Reads, adds and removes links between documents, stored as RelatedDocumentEntities rows, and
' fills related-document details into removal items. Each public data method either opens its own
' BrateNoDataContext from _connectionString or, where offered, works on a context the caller
' passes in. PopulateSVQRemovalsRelatedDocs subscribes _ReversalProcessCancelled to a cancellation
' event, then runs a parallel loop bound to _cts. When that event fires, the handler cancels _cts,
' which stops the loop. The Finally block then unsubscribes the handler and disposes the token
' source, so each run needs its own fresh _cts.
Imports System.Threading
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class RelatedDocumentDal
        ''' <summary>
        ''' Used for every context this class opens itself; never used when a caller supplies its
        ''' own context.
        ''' </summary>
        Private ReadOnly _connectionString As String
        Private _isCancellingSVQReport As Boolean
        ''' <summary>
        ''' Created at the start of each PopulateSVQRemovalsRelatedDocs run, cancelled by
        ''' _ReversalProcessCancelled, and disposed when that run ends.
        ''' </summary>
        Private _cts As CancellationTokenSource

        <ExcludeFromCodeCoverage()>
        Public Sub New()
            ' The parameterless constructor takes the connection from application settings, so
            ' tests and other callers can pass one in through the other constructor.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage()>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Collects links in both directions for one document, as flat rows. These are outgoing
        ''' links to known documents, outgoing links recorded only by number, and incoming links
        ''' from other documents. All three are merged into one list.
        ''' </summary>
        Public Function GetRelatedDetailsForDocument(documentId As Integer) As List(Of RelatedDetails)
            Dim getRelatedDetails As List(Of RelatedDetails) = New List(Of RelatedDetails)

            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' Outgoing links: rows whose source is documentId, joined to the target document.
                ' Book, Page, Instrument name and VolCert come from the target document's
                ' instrument flagged IsPrimary.
                Dim relatedToDocument = (From r In ctx.RelatedDocumentEntities
                                         Join d In ctx.DocumentEntities.Include("DocumentInstruments") On r.RelatedDocumentId Equals d.DocumentId
                                         Where r.DocumentId = documentId
                                         Select New RelatedDetails() With {.DocID = r.RelatedDocumentId,
                                                                           .DocNumber = r.RelatedDocumentNumber,
                                                                           .Book = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().Book,
                                                                           .Page = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().Page,
                                                                           .Instrument = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().InstrumentEntity.Name,
                                                                           .Volcert = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().VolCert,
                                                                           .Comments = r.Comments})

                ' Outgoing links with RelatedDocumentId 0 carry no document to join. Their number,
                ' book, page and volcert are read straight off the link row, with DocID 0 and an
                ' empty Instrument.
                Dim othersToRelatedJustDocNumbers = From r In ctx.RelatedDocumentEntities
                                                    Where r.DocumentId = documentId And r.RelatedDocumentId = 0
                                                    Select New RelatedDetails() With {.DocID = 0,
                                                                                      .DocNumber = r.RelatedDocumentNumber,
                                                                                      .Book = r.RelatedBook,
                                                                                      .Page = r.RelatedPage,
                                                                                      .Instrument = "",
                                                                                      .Volcert = r.RelatedVolCert,
                                                                                      .Comments = r.Comments}

                ' Incoming links: rows whose target is documentId, joined on the source
                ' DocumentId. DocID and DocNumber therefore describe the document that points
                ' here, not the stored RelatedDocumentNumber.
                Dim othersToRelated = From r In ctx.RelatedDocumentEntities
                                      Join d In ctx.DocumentEntities.Include("DocumentInstruments") On r.DocumentId Equals d.DocumentId
                                      Where r.RelatedDocumentId = documentId
                                      Select New RelatedDetails() With {.DocID = d.DocumentId,
                                                                        .DocNumber = d.DocumentNumber,
                                                                        .Book = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().Book,
                                                                        .Page = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().Page,
                                                                        .Instrument = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().InstrumentEntity.Name,
                                                                        .Volcert = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault().VolCert,
                                                                        .Comments = r.Comments}

                ' The queries run only at ToList, so this must stay inside the Using. Union drops
                ' rows equal in every field. For example, if A links to B and B links to A with
                ' matching numbers, book, page and comments, B appears once.
                getRelatedDetails = relatedToDocument.Union(othersToRelatedJustDocNumbers).Union(othersToRelated).ToList()
            End Using
            Return getRelatedDetails
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseWrite)>
        Public Sub AddRelatedDocumentEntity(relatedDocument As RelatedDocumentEntity, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    _AddRelatedDocumentEntity(ctx, relatedDocument)
                End Using
            Else
                _AddRelatedDocumentEntity(outsideContext, relatedDocument)
            End If
        End Sub

        ''' <summary>
        ''' The sort runs in memory after the context is released. Rows are ordered by DocumentId,
        ''' then SortOrder within each document, whichever context supplied them.
        ''' </summary>
        Public Function GetRelatedToDocumentsByDocumentId(documentIds As List(Of Integer), Optional outsideContext As BrateNoDataContext = Nothing) As List(Of RelatedToDocument)
            Dim relatedDocuments As List(Of RelatedToDocument)
            If outsideContext Is Nothing Then
                Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                    relatedDocuments = _GetRelatedToDocumentsByDocumentId(documentIds, ctx)
                End Using
            Else
                relatedDocuments = _GetRelatedToDocumentsByDocumentId(documentIds, outsideContext)
            End If

            Return _
                relatedDocuments.OrderBy(
                    Function(relatedDocument) relatedDocument.DocumentId).ThenBy(
                    Function(relatedDocument) relatedDocument.SortOrder).ToList()
        End Function

        ''' <summary>
        ''' The check is one-directional: a row from relatedId to documentId does not count. Any
        ''' translates to an existence query, so no rows are loaded.
        ''' </summary>
        Public Function RelatedExists(documentId As Integer, relatedId As Integer) As Boolean
            Dim RelationExists As Boolean
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim RelatedExistsResult As IQueryable(Of RelatedDocumentEntity) = From relatedDocuments In ctx.RelatedDocumentEntities
                                                                                  Where relatedDocuments.DocumentId = documentId And relatedDocuments.RelatedDocumentId = relatedId
                RelationExists = RelatedExistsResult.Any
            End Using
            Return RelationExists
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IntegrationOnly)>
        Public Sub RemoveRelatedDocumentRecord(documentId As Integer, relatedDocNumber As String)
            Dim RelatedDoc As RelatedDocumentEntity
            Dim RelatedRecord As IQueryable(Of RelatedDocumentEntity)
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                RelatedRecord = From rde In ctx.RelatedDocumentEntities
                                Where rde.DocumentId = documentId And
                                      rde.RelatedDocumentNumber = relatedDocNumber
                                Select rde
                ' If more than one row matches the document and number, SingleOrDefault throws
                ' InvalidOperationException. If no row matches, nothing is removed and no save
                ' happens.
                RelatedDoc = RelatedRecord.SingleOrDefault
                If RelatedDoc IsNot Nothing Then
                    ctx.RelatedDocumentEntities.Remove(RelatedDoc)
                    ctx.SaveChanges()
                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Parallelism)>
        Public Sub PopulateSVQRemovalsRelatedDocs(ByRef svqRemovalItems As List(Of SVQRemovalItem))
            ' Subscribing first lets a cancellation raised by the report worker reach
            ' _ReversalProcessCancelled while the loop below is running.
            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of SVQRemovalReportBackgroundWorkerCancelled).Subscribe(AddressOf _ReversalProcessCancelled)

            _cts = New CancellationTokenSource()
            Try
                ' Each item gets its own context inside the lambda, because an Entity Framework
                ' context must not be shared across the PLINQ worker threads. Once _cts is
                ' cancelled, ForAll throws OperationCanceledException. That exception is caught
                ' and ignored, so the method returns normally with only some items filled.
                svqRemovalItems.AsParallel().WithCancellation(_cts.Token).ForAll(Sub(removalItem)
                                                                                     Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                                                                                         Dim documentId As Integer = removalItem.DocumentID
                                                                                         ' Finds links where the removal item's document is
                                                                                         ' the target, so the filled numbers are those of
                                                                                         ' documents that point to it.
                                                                                         Dim relatedDocsQuery As IQueryable(Of RelatedDocumentEntity) = From rde In ctx.RelatedDocumentEntities
                                                                                                                                                        Where rde.RelatedDocumentId = documentId
                                                                                                                                                        Select rde
                                                                                         Dim RelatedDocs As List(Of RelatedDocumentEntity) = relatedDocsQuery.ToList()
                                                                                         For Each relatedDoc In RelatedDocs
                                                                                             ' Find checks entities already tracked by this
                                                                                             ' context before querying the database. A missing
                                                                                             ' document returns Nothing and its link is skipped.
                                                                                             Dim RelatedDocDetails = ctx.DocumentEntities.Find(relatedDoc.DocumentId)
                                                                                             ' The first document found replaces a blank
                                                                                             ' RelatedDocNumbers. Each later one is appended with
                                                                                             ' ", ". A value already present on entry is appended
                                                                                             ' to, not replaced.
                                                                                             If RelatedDocDetails IsNot Nothing AndAlso
                                                                                                String.IsNullOrWhiteSpace(removalItem.RelatedDocNumbers) Then
                                                                                                 removalItem.RelatedDocNumbers = RelatedDocDetails.DocumentNumber
                                                                                                 ' Department ids are kept in step with the numbers,
                                                                                                 ' using an empty entry when DepartmentId is null.
                                                                                                 ' For example, D1 (department 5) then D2 (no
                                                                                                 ' department) gives "D1, D2" and "5, ".
                                                                                                 removalItem.RelatedDepartmentIds = If(RelatedDocDetails.DepartmentId.HasValue, RelatedDocDetails.DepartmentId.Value.ToString(), String.Empty)
                                                                                             ElseIf RelatedDocDetails IsNot Nothing Then
                                                                                                 removalItem.RelatedDocNumbers = $"{removalItem.RelatedDocNumbers}, {RelatedDocDetails.DocumentNumber}"
                                                                                                 removalItem.RelatedDepartmentIds = $"{removalItem.RelatedDepartmentIds}, {If(RelatedDocDetails.DepartmentId.HasValue, RelatedDocDetails.DepartmentId.Value.ToString(), String.Empty)}"
                                                                                             End If
                                                                                         Next
                                                                                     End Using
                                                                                 End Sub)
            Catch exception As OperationCanceledException
            Finally
                ' Runs on both normal completion and cancellation, so the handler does not stay
                ' attached to the aggregator after the run.
                AlbeTecModule.BrateNoEventAggregator.GetEvent(Of SVQRemovalReportBackgroundWorkerCancelled).Unsubscribe(AddressOf _ReversalProcessCancelled)

                ' Disposed here because a new source is created on every run.
                _cts.Dispose()
            End Try
        End Sub

        Private Sub _AddRelatedDocumentEntity(ByVal dbContext As BrateNoDataContext, relatedDocument As RelatedDocumentEntity)
            ' Saves immediately, so on a caller's context this also persists anything else that
            ' context is tracking.
            dbContext.RelatedDocumentEntities.Add(relatedDocument)
            dbContext.SaveChanges()
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IntegrationOnly)>
        Private Sub _ReversalProcessCancelled(obj As Boolean)
            ' The Boolean payload is ignored; any event of this type cancels the current run's
            ' token.
            _cts.Cancel()

            ' Detaches itself after cancelling, so a later event of the same type does not reach
            ' this instance.
            AlbeTecModule.BrateNoEventAggregator.GetEvent(Of SVQRemovalReportBackgroundWorkerCancelled).Unsubscribe(AddressOf _ReversalProcessCancelled)
        End Sub
    End Class
End Namespace
