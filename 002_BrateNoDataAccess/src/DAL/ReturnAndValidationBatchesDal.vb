' Reads, creates and deletes return-and-validation batches and their batch documents through
' Entity Framework. Each method opens its own data context on the stored connection string and
' disposes it before returning, so the entities it returns are no longer tracked. The write
' methods take such detached entities and add or attach them in a fresh context. Document counts
' and filters key on the document Type values "Return" and "Validate".
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Enums

Namespace DAL
Public Class ReturnAndValidationBatchesDal

    ''' <summary>
    ''' Set once by either constructor; every method builds a new context from it.
    ''' </summary>
    Private ReadOnly _connectionString As String

#Region "Constructors"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
    End Sub

#End Region

    ''' <summary>
    ''' Builds combo box items for batches whose Timestamp lies within the criteria's start and end
    ''' dates, both inclusive, ordered by BatchId.
    ''' </summary>
    Public Function GetBatchListing(criteria As ReturnAndValidationBatchCriteria) As List(Of StandardComboBoxItem)
        Using context As New Data.BrateNoDataContext(_connectionString)
            Dim listing = (From batch In context.ReturnValidationBatchEntities
                           Where batch.Timestamp >= criteria.StartDate And
                                 batch.Timestamp <= criteria.EndDate
                           Select New With {.BatchId = batch.BatchId,
                                            .Timestamp = batch.Timestamp}).OrderBy(Function(item) item.BatchId)
            ' The text is formatted after ToList, on rows already in memory. Batch 7, for example,
            ' shows as "Batch #7 - Date: " followed by its short date in the current culture.
            Return listing.ToList().Select(Function(result) New StandardComboBoxItem() With {.Value = result.BatchId, .DisplayText = $"Batch #{result.BatchId.ToString()} - Date: {result.Timestamp.ToShortDateString()}"}).ToList()
        End Using
    End Function

    ''' <summary>
    ''' The batch's new dates, user, criteria and time, with how many of its documents were
    ''' returned and validated, or Nothing when no batch has this id.
    ''' </summary>
    Public Function GetBatchInformation(batchId As Integer) As ReturnAndValidationBatchInformation
        Using context As New Data.BrateNoDataContext(_connectionString)
            ' Both counts are subqueries inside one projection, so a single query returns the
            ' batch and its totals. Documents of any other Type are counted in neither.
            Return (From batch In context.ReturnValidationBatchEntities
                    Where batch.BatchId = batchId
                    Select New ReturnAndValidationBatchInformation With {
                        .BatchId = batch.BatchId,
                        .NewValidationDate = batch.NewValidationDate,
                        .NewReturnDate = batch.NewReturnDate,
                        .Username = batch.Username,
                        .BeginDocumentNumber = batch.CriteriaBeginDocumentNumber,
                        .EndDocumentNumber = batch.CriteriaEndDocumentNumber,
                        .BeginRecordDate = batch.CriteriaBeginRecordDateTime,
                        .EndRecordDate = batch.CriteriaEndRecordDateTime,
                        .Department = batch.CriteriaDepartment,
                        .Timestamp = batch.Timestamp,
                        .Volcert = batch.CriteriaVolCert,
                        .Book = batch.CriteriaBook,
                        .StartPage = batch.CriteriaStartPage,
                        .EndPage = batch.CriteriaEndPage,
                        .ReturnedDocumentCount = context.ReturnValidationBatchDocumentEntities.Count(Function(document) document.BatchId = batch.BatchId AndAlso document.Type = "Return"),
                        .ValidatedDocumentCount = context.ReturnValidationBatchDocumentEntities.Count(Function(document) document.BatchId = batch.BatchId AndAlso document.Type = "Validate")}).FirstOrDefault()
        End Using
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
    Public Function GetBatchEntityWithDocuments(batchId As Integer) As ReturnValidationBatchEntity
        Using context As New Data.BrateNoDataContext(_connectionString)
            ' Include fills BatchDocuments before the context is disposed at return.
            ' SingleOrDefault gives Nothing when no batch matches and throws if more than one
            ' does.
            Dim batch = (From be In context.ReturnValidationBatchEntities
                         Where be.BatchId = batchId
                         Select be).Include("BatchDocuments").SingleOrDefault()
            Return batch
        End Using
    End Function

    ''' <summary>
    ''' Returns the batch's documents for a reversal preview, filtered by type and capped unless the
    ''' arguments ask for every row.
    ''' </summary>
    Public Function GetBatchDocumentsForPreview(args As ReturnValidateBatchReversalPreviewArgs) As List(Of ReturnValidationBatchDocumentEntity)

        Using context As New Data.BrateNoDataContext(_connectionString)
            Dim query = From doc In context.ReturnValidationBatchDocumentEntities Where doc.BatchId = args.BatchId

            ' A type filter applies only when exactly one flag is set. With ReverseReturns on and
            ' ReverseValidations off, only "Return" documents remain. With both flags on or both
            ' off, every document of the batch is kept.
            If args.ReverseReturns AndAlso args.ReverseValidations = False Then
                query = query.Where(Function(doc) doc.Type.Equals("Return"))
            ElseIf args.ReverseValidations AndAlso args.ReverseReturns = False Then
                query = query.Where(Function(doc) doc.Type.Equals("Validate"))
            End If

            If Not args.ReturnAll Then
                ' Ordering by DocumentId before Take(100) makes the preview the same first 100
                ' documents on each call.
                Return query.OrderBy(Function(x) x.DocumentId).Take(100).ToList()
            End If

            Return query.OrderBy(Function(x) x.DocumentId).ToList()

        End Using

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
    Public Sub RemoveBatch(batchId As Integer)
        Using context As New Data.BrateNoDataContext(_connectionString)
            Dim batch = (From be In context.ReturnValidationBatchEntities
                         Where be.BatchId = batchId
                         Select be).SingleOrDefault()
            ' An unknown id is a silent no-op and saves nothing.
            If batch IsNot Nothing Then
                context.ReturnValidationBatchEntities.Remove(batch)
                context.SaveChanges()
            End If
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
    Public Sub RemoveBatchDocument(batchDocument As ReturnValidationBatchDocumentEntity)
        Using context = New Data.BrateNoDataContext(_connectionString)
            ' Attaching and marking the entity Deleted issues the delete by key without loading
            ' the row first, so the passed entity must carry its key.
            context.ReturnValidationBatchDocumentEntities.Attach(batchDocument)
            context.Entry(batchDocument).State = EntityState.Deleted
            context.SaveChanges()
        End Using
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccess)>
    Public Sub SaveBatchEntity(batchEntity As ReturnValidationBatchEntity)
        Using context As New Data.BrateNoDataContext(_connectionString)
            ' Add marks the batch as Added, together with any new entities reachable from it. One
            ' SaveChanges then inserts them all.
            context.ReturnValidationBatchEntities.Add(batchEntity)
            context.SaveChanges()
        End Using
    End Sub

End Class
End Namespace
