Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.DocumentAPI.Document
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class DocumentDal

#Region " Document API "

    ''' <summary>
    ''' The documents the API search criteria find (each with its primary instrument, in document
    ''' order, at most MaxRecords when that is set): their ids and numbers, the document set the
    ''' API returns, the ids of the validated ones and each one's create date.
    ''' </summary>
    Public Function GetDocumentsForAPISearch(criteria As DocumentSearchCriteria(Of DocumentAPISearchResultItem)) As DocumentAPISearchResult
        ' Declared outside the Using block so the loaded items are still available to build the
        ' result after the context is disposed.
        Dim documents As List(Of DocumentAPISearchResultItem)
        Using uow = New BrateNoDataContext(_connectionString)
            ' The second From flattens each document into one row per primary instrument. A
            ' document with no primary instrument is left out, and one with two appears twice. A
            ' null CreateDateTime falls back to DateRecorded. Assessor numbers are lower-cased.
            Dim query = From documentEntity In uow.DocumentEntities
                        From documentInstrumentEntity In documentEntity.DocumentInstruments
                        Where documentInstrumentEntity.IsPrimary
                        Order By documentEntity.DocumentId
                        Select New DocumentAPISearchResultItem() With {
                            .DocumentId = documentEntity.DocumentId,
                            .DocumentNumber = documentEntity.DocumentNumber,
                            .DocumentNumberPadded = documentEntity.DocumentNumberPadded,
                            .DepartmentId = documentEntity.DepartmentId.Value,
                            .CreatorId = If(documentEntity.CreatorId, 0),
                            .CreateDate = If(documentEntity.CreateDateTime, documentEntity.DateRecorded.Value),
                            .LastModifiedDate = documentEntity.LastModifiedDateTime,
                            .DocumentDate = documentEntity.DocumentDate,
                            .RecordedDate = documentEntity.DateRecorded,
                            .ValidationDate = documentEntity.ValidatedDate,
                            .FileNumber = documentEntity.FileNumber,
                            .Notes = documentEntity.Notes,
                            .NumberOfPages = If(documentEntity.Pages, 0),
                            .ReceiptId = documentEntity.ReceiptId,
                            .ReturnAddressLine1 = documentEntity.ReturnAddressLine1,
                            .InstrumentCode = documentInstrumentEntity.InstrumentEntity.Code,
                            .RestrictedInstrument = documentInstrumentEntity.InstrumentEntity.Restricted,
                            .InstrumentGroupIds = (From member In uow.InstrumentGroupInstrumentEntities
                                                   Where member.InstrumentId = documentInstrumentEntity.InstrumentId
                                                   Select member.InstrumentGroupId).ToList(),
                            .AssesorNumbers = (From assessorNumber In documentEntity.AssessorNumbers
                                               Select assessorNumber.AssessorNumber1.ToLower()).ToList(),
                            .Book = documentInstrumentEntity.Book,
                            .Page = documentInstrumentEntity.Page,
                            .VolCert = documentInstrumentEntity.VolCert
                        }

            ' The criteria expression is applied to the projected items, so it filters on
            ' DocumentAPISearchResultItem properties. The earlier Order By still holds.
            If criteria.HasCriteria Then
                query = query.Where(criteria.ToExpression)
            End If
            ' Take comes after the filter, so MaxRecords caps the matching rows taken in
            ' DocumentId order. Zero or less means no cap.
            If criteria.MaxRecords > 0 Then
                query = query.Take(criteria.MaxRecords)
            End If
            ' This runs the query. The nested group and assessor lists are filled as part of it.
            documents = query.ToList()
            Dim documentIds = documents.Select(Function(document) document.DocumentId).ToList()
            ' Consideration is fetched in a second query limited to the loaded ids, which Contains
            ' turns into an IN list. Only id and amount are read.
            Dim considerations = uow.DocumentEntities.Where(Function(documentEntity) documentIds.Contains(documentEntity.DocumentId)).
                                     Select(Function(documentEntity) New With {documentEntity.DocumentId, documentEntity.Consideration}).ToList()
            For Each item In documents
                Dim documentId = item.DocumentId
                ' Each id came from the first query, so First finds its row. A document listed
                ' twice gets the same value both times.
                Dim consideration = considerations.First(Function(row) row.DocumentId = documentId).Consideration
                ' A null consideration becomes an empty string. Otherwise the number is turned
                ' into text with ToString.
                item.Consideration = If(consideration.HasValue, consideration.Value.ToString(), String.Empty)
            Next
        End Using

        ' Everything here is built in memory from the loaded list after the context is closed.
        ' ValidatedDocumentIds keeps only items with a ValidationDate.
        Return New DocumentAPISearchResult With {
            .DocumentIds = documents.Select(Function(document) document.DocumentId).ToList(),
            .DocumentNumbers = documents.Select(Function(document) document.DocumentNumber).ToList(),
            .DocumentSet = New DocumentSet With {.Document = documents.Select(Function(document) BuildDocumentSetDocument(document)).ToList()},
            .ValidatedDocumentIds = documents.Where(Function(document) document.ValidationDate.HasValue).Select(Function(document) document.DocumentId).ToList(),
            .DocumentCreateDates = documents.Select(Function(document) Tuple.Create(document.DocumentId, document.CreateDate)).ToList()
        }
    End Function

#End Region

End Class
End Namespace
