' Returns the documents to resync by joining each document to its instrument rows, keeping only
' primary instruments, then narrowing with whichever criteria are set. Filters chain onto one
' IQueryable, so the database is queried only at the final ToList, inside the context's lifetime.
Imports System.Data.SqlClient
Imports System.Linq.Expressions
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports System.Transactions

Namespace DAL
Partial Public Class DocumentDal

    Public Function GetDocumentsForResync(criteria As DocumentResyncCriteria) As List(Of DocumentEntity)

        Dim DocumentEntities As IQueryable(Of DocumentEntity)
        Dim docInsturment As IQueryable(Of DocumentInstrumentEntity)
        Dim results As List(Of DocumentEntity) = New List(Of DocumentEntity)
        
        ' The query is materialized inside this block because deferred execution after the context
        ' is disposed would fail.
        Using docProDataContext = New BrateNoDataContext(_connectionString)
            DocumentEntities = docProDataContext.DocumentEntities
            docInsturment = docProDataContext.DocumentInstrumentEntities

            Dim documents = From de In DocumentEntities
                        Join di In docInsturment On de.DocumentId Equals di.DocumentId
                        Where di.IsPrimary
                        Select Document = de, Instrument = di
            
            ' A start date alone matches that exact date, both dates give an inclusive range, and
            ' an end date alone adds no date filter.
            If (criteria.StartDateRecorded.HasValue AndAlso Not criteria.EndDateRecorded.HasValue) Then
                ' Documents without a recorded date never pass a date filter.
                documents = documents.Where(Function(item) item.Document.DateRecorded.HasValue AndAlso item.Document.DateRecorded.Value = criteria.StartDateRecorded.Value)
            ElseIf (criteria.StartDateRecorded.HasValue AndAlso criteria.EndDateRecorded.HasValue) Then
                documents = documents.Where(Function(item) item.Document.DateRecorded.HasValue AndAlso item.Document.DateRecorded.Value >= criteria.StartDateRecorded.Value AndAlso item.Document.DateRecorded.Value <= criteria.EndDateRecorded.Value)
            End If
            
            ' Document numbers compare as strings, so "10" sorts below "9"; blank or
            ' whitespace-only bounds are ignored.
            If Not String.IsNullOrWhiteSpace(criteria.StartDocumentNumber) Then
                documents = documents.Where(Function(item) item.Document.DocumentNumber >= criteria.StartDocumentNumber)
            End If
            
            If Not String.IsNullOrWhiteSpace(criteria.EndDocumentNumber) Then
                documents = documents.Where(Function(item) item.Document.DocumentNumber <= criteria.EndDocumentNumber)
            End If
            
            ' An empty department list applies no department filter.
            If criteria.DepartmentIds.Count > 0 Then
                documents = documents.Where(Function(item) criteria.DepartmentIds.Contains(item.Document.DepartmentId.Value))
            End If
            
            ' Unlike the number bounds, a whitespace-only book still filters.
            If Not String.IsNullOrEmpty(criteria.Book) Then
                documents = documents.Where(Function(item) item.Instrument.Book = criteria.Book)
            End If
            
            If criteria.InstrumentId.HasValue Then
                documents = documents.Where(Function(item) item.Instrument.InstrumentId = criteria.InstrumentId.Value)
            End If
            
            ' Keeps only the document from each joined row.
            results = (From item In documents
                                          Select item.Document).ToList

        End Using

        Return results
    End Function

End Class
End Namespace
