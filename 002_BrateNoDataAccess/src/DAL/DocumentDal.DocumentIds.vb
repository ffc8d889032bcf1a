' Queries and updates documents by their IDs or numbers. Each method opens its own
' BrateNoDataContext from _connectionString, unless a caller passes in an outside context to
' share. The number lookups return the first matching DocumentId, or 0 when nothing matches.
' Reclassification and entity loading hand their work to private underscore helpers, and
' reclassification saves on whichever context it used.
Imports System.Data.Entity
Imports System.Data.Entity.SqlServer
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Factory
Imports BrateNo.Common.ImportModels
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.ViewModels

Namespace DAL

Partial Public Class DocumentDal

    ''' <summary>
    ''' Loads the private image type IDs before opening the context. It then pulls every non-null
    ''' image type ID for the given documents into memory and checks them there. An empty
    ''' documentIds list finds no rows, so the result is False.
    ''' </summary>
    Public Function DoDocumentsContainAnyPrivateImages(ByVal documentIds As List(Of Integer)) As Boolean
        Dim imageTypeIds As List(Of Integer)
        Dim privateImageTypeIds = GetPrivateImageTypeIds()

        Using uow = New BrateNoDataContext(_connectionString)
            ' documentIds.Contains becomes a SQL IN filter. Images with no type are skipped, which
            ' keeps the .Value in the Select from failing.
            imageTypeIds = (From imageEntity In uow.ImageEntities
                            Where documentIds.Contains(imageEntity.DocumentId) _
                            And imageEntity.ImageTypeId.HasValue
                            Select imageEntity.ImageTypeId.Value).ToList
        End Using

        ' For example, if the documents' images have types {3, 5} and privateImageTypeIds is {5},
        ' the result is True. If they have only {3}, it is False.
        Return imageTypeIds.Any(Function(imageTypeId) privateImageTypeIds.Contains(imageTypeId))
    End Function

    ''' <summary>
    ''' Returns all document IDs and related document numbers, based on the given criteria.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetDocumentIdsWithNumbers(criteria As DocumentSearchCriteria(Of MinimalDocumentSearchResult)) As List(Of DocumentIDWithNumber)

        Using uow = New BrateNoDataContext(_connectionString)

            ' Joins each document to its DocumentInstruments, giving one row per
            ' document-instrument pair. A document with two instruments therefore appears twice in
            ' the result, and a document with no instruments does not appear. Page is lowercased
            ' before any criteria filter sees it.
            Dim docsBaseQuery = From documentEntity In uow.DocumentEntities,
                    documentInstrumentEntity In documentEntity.DocumentInstruments
                    Order By documentEntity.DocumentId
                    Select New MinimalDocumentSearchResult() With {
                        .Book = documentInstrumentEntity.Book,
                        .DepartmentId = documentEntity.DepartmentId.Value,
                        .DocumentId = documentEntity.DocumentId,
                        .DocumentNumber = documentEntity.DocumentNumber,
                        .Page = documentInstrumentEntity.Page.ToLower(),
                        .RecordedDate = documentEntity.DateRecorded,
                        .InstrumentGroupIds = (From instrumentGroup In documentInstrumentEntity.InstrumentEntity.InstrumentGroups
                                               Select instrumentGroup.InstrumentGroupId).ToList(),
                        .VolCert = documentInstrumentEntity.VolCert
                    }

            ' The criteria expression runs against MinimalDocumentSearchResult, so it can only use
            ' the projected properties. When there are no criteria, every joined row is returned.
            If criteria.HasCriteria Then
                docsBaseQuery = docsBaseQuery.Where(criteria.ToExpression)
            End If

            ' Nothing is sent to the database until ToList. The filter and this final projection
            ' run as a single query.
            Return (From result In docsBaseQuery
                    Select New DocumentIDWithNumber() With {.DocumentID = result.DocumentId,
                                                            .DocumentNumber = result.DocumentNumber}).ToList
        End Using

    End Function

    ''' <summary>
    ''' Used to perform custom action in order to Reclassify a previously Removed Item
    ''' </summary>
    Public Sub ReclassifyRemovedItem(ByVal indexedPageCount As Integer, ByVal reclassifyInstrumentId As Integer, ByVal colDocsToDelete As List(Of NameValuePair), receiptId As Integer, Optional ByVal outsideContext As BrateNoDataContext = Nothing)
        ' SaveChanges on an outside context also commits any other changes the caller already has
        ' pending on it.
        If outsideContext Is Nothing Then
            Using uow = New BrateNoDataContext(_connectionString)
                ' The helper's argument order differs from this method's parameters:
                ' colDocsToDelete comes before reclassifyInstrumentId and indexedPageCount.
                _ReclassifyRemovedItem(uow, colDocsToDelete, reclassifyInstrumentId, indexedPageCount, receiptId)
                uow.SaveChanges()
            End Using
        Else
            _ReclassifyRemovedItem(outsideContext, colDocsToDelete, reclassifyInstrumentId, indexedPageCount, receiptId)
            outsideContext.SaveChanges()
        End If
    End Sub

    Public Function GetDocumentIdByNumber(ByVal documentNumber As String) As Long

        Dim documentID As Long

        Using uow As New BrateNoDataContext(_connectionString)
            ' FirstOrDefault gives 0 when no document has this number. The query has no ordering,
            ' so if numbers are duplicated, which match is returned is not fixed.
            documentID = (From documentEntity In uow.DocumentEntities
                          Where documentEntity.DocumentNumber = documentNumber
                          Select docId = documentEntity.DocumentId).FirstOrDefault()
        End Using

        Return documentID

    End Function

    Public Function GetDocumentIdByNumberAndDepartment(ByVal documentNumber As String, departmentID As Integer) As Long

        Dim documentID As Long

        Using uow As New BrateNoDataContext(_connectionString)
            ' Same as the lookup above, except the department must also match. The same number in
            ' another department returns 0.
            documentID = (From documentEntity In uow.DocumentEntities
                          Where documentEntity.DocumentNumber = documentNumber And documentEntity.DepartmentId = departmentID
                          Select docId = documentEntity.DocumentId).FirstOrDefault()
        End Using

        Return documentID

    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.EntityFramework)>
    Public Function GetDocumentEntity(documentId As Integer, includeDocInstruments As Boolean, Optional ByVal outsideContext As BrateNoDataContext = Nothing) As DocumentEntity
        ' With its own context, the context is disposed as Return leaves the Using block. The
        ' entity is then used after its context is gone.
        If outsideContext Is Nothing Then
            Using uow As New BrateNoDataContext(_connectionString)
                Return _GetDocumentEntity(uow, documentId, includeDocInstruments)
            End Using
        Else
            Return _GetDocumentEntity(outsideContext, documentId, includeDocInstruments)
        End If
    End Function

End Class

End Namespace
