' Finds documents that have a primary instrument and match the resync criteria, then stamps each
' with one shared modified time. Optionally, it does the same for those documents' images.
' Documents are queried and saved in one data context. The collected document ids then drive the
' image updates in batches, each batch in its own context. With CountOnly set, nothing is saved
' and the matching entities are only returned in the result.
Imports System.Data.Entity
Imports BrateNo.Common.Collections
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Security
Imports BrateNo.Common.Diagnostics
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Exceptions
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO.Results
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal

#Region "ResyncDocuments"

#Region "ResetModifiedDate"

#Region "ResetModifiedDateAsync"

    ''' <summary>
    ''' Resynchronizes the specified resync criteria.
    ''' </summary>
    ''' <param name="criteria">The criteria.</param>
    ''' <returns></returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataAccessCode)>
    Public Function ResetModifiedDate(criteria As DocumentResyncCriteria) As DocumentResyncResult
        Dim retVal = New DocumentResyncResult()
        Dim docIds As New List(Of Integer)
        ' Captured once before any query, so every document and image touched in this run gets the
        ' identical timestamp.
        Dim modiDateTime As DateTime = Now
        Dim docs As List(Of Common.Entities.DocumentEntity)
        Using context = New BrateNoDataContext(_connectionString)
            ' The join yields one row per primary instrument row, so a document with more than one
            ' primary instrument row would appear more than once.
            Dim qry = (From de In context.DocumentEntities
                       Join di In context.DocumentInstrumentEntities On de.DocumentId Equals di.DocumentId
                       Where di.IsPrimary
                       Select Document = de, Instrument = di)
            ' A start date alone matches that exact recorded date, and a start with an end gives
            ' an inclusive range. An end date without a start applies no date filter.
            If criteria.StartDateRecorded.HasValue AndAlso Not criteria.EndDateRecorded.HasValue Then
                qry = qry.Where(Function(item) item.Document.DateRecorded.HasValue AndAlso item.Document.DateRecorded.Value = criteria.StartDateRecorded.Value)
            ElseIf criteria.StartDateRecorded.HasValue AndAlso criteria.EndDateRecorded.HasValue Then
                qry = qry.Where(Function(item) item.Document.DateRecorded.HasValue AndAlso item.Document.DateRecorded.Value >= criteria.StartDateRecorded.Value AndAlso item.Document.DateRecorded.Value <= criteria.EndDateRecorded.Value)
            End If

            If Not String.IsNullOrWhiteSpace(criteria.StartDocumentNumber) Then
                ' Document numbers compare as strings, so the range is lexical. For example, "10"
                ' sorts before "9".
                qry = qry.Where(Function(item) item.Document.DocumentNumber >= criteria.StartDocumentNumber)
            End If
            If Not String.IsNullOrWhiteSpace(criteria.EndDocumentNumber) Then
                qry = qry.Where(Function(item) item.Document.DocumentNumber <= criteria.EndDocumentNumber)
            End If
            ' An empty department list means no department filter at all.
            If criteria.DepartmentIds.Count > 0 Then
                qry = qry.Where(Function(item) criteria.DepartmentIds.Contains(item.Document.DepartmentId.Value))
            End If
            If Not String.IsNullOrEmpty(criteria.Book) Then
                qry = qry.Where(Function(item) item.Instrument.Book = criteria.Book)
            End If
            If criteria.InstrumentId.HasValue Then
                qry = qry.Where(Function(item) item.Instrument.InstrumentId = criteria.InstrumentId.Value)
            End If
            docs = (From item In qry
                    Select item.Document).ToList()

            ' The ids are kept apart from the entities because the image phase runs after this
            ' context is disposed.
            docIds = docs.[Select](Function(d) d.DocumentId).ToList()

            If Not criteria.CountOnly Then
                docs.ForEach(Sub(item) item.LastModifiedDateTime = modiDateTime)
                ' The documents are tracked by this context, so SaveChanges persists the
                ' timestamps set just above.
                context.SaveChanges()
            End If
            retVal.Documents.AddRange(docs)
            docs.Clear()
        End Using
        If criteria.IncludeImages Then
            Dim imageDocumentIds As List(Of Integer) = New List(Of Integer)()
            Dim allDocuments As Integer = docIds.Count
            Dim processedDocumentSize = 0
            Dim docsToProcess = New List(Of Integer)()
            imageDocumentIds.AddRange(docIds)
            ' For example, 6000 ids run as batches of 2500, 2500 and 1000. Each batch is removed
            ' from the front of the working list, so the next Take picks up the following slice.
            While processedDocumentSize < allDocuments
                docsToProcess = imageDocumentIds.Take(2500).ToList()
                processedDocumentSize += docsToProcess.Count
                imageDocumentIds.RemoveRange(0, docsToProcess.Count)
                Using context = New BrateNoDataContext(_connectionString)
                    ' Each batch uses a fresh context, so only that batch's images are tracked and
                    ' saved together.
                    Dim tmpImages = context.ImageEntities.Where(Function(ie) docsToProcess.Contains(ie.DocumentId.Value)).Select(Function(ie) ie).ToList()
                    If Not criteria.CountOnly Then
                        tmpImages.ForEach(Sub(i) i.LastModified = modiDateTime)
                        context.SaveChanges()
                    End If
                    ' Images are added whether or not they were updated, so count-only mode still
                    ' reports every matching image.
                    retVal.Images.AddRange(tmpImages)
                    tmpImages.Clear()
                End Using
            End While
            docsToProcess.Clear()
        End If
        docIds.Clear()
        Return retVal
    End Function

#End Region

#End Region

#End Region

End Class
End Namespace
