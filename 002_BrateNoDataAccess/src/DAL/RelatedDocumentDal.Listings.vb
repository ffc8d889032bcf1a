Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class RelatedDocumentDal

        ''' <summary>
        ''' The documents that relate to the given ones (RelatedDocs rows whose RelatedDocID is one
        ''' of them), with the relating document's number, record date and primary instrument.
        ''' </summary>
        Public Function GetRelatedFromDocumentsByDocumentId(documentIds As List(Of Integer)) As List(Of RelatedFromDocument)
            ' One context serves both the join and the primary-instrument lookup. The projection
            ' below runs in memory on loaded rows, before the context is disposed.
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                ' The inner join drops relation rows whose relating document has no document row.
                ' Contains becomes a SQL IN list, so an empty id list returns no rows.
                Dim rows = (From r In ctx.RelatedDocumentEntities
                            Join d In ctx.DocumentEntities On r.DocumentId Equals d.DocumentId
                            Where documentIds.Contains(r.RelatedDocumentId)
                            Select r, d).ToList()
                ' Instruments are looked up for the relating documents (row.d), not for the given
                ' ones. A relating document without a primary instrument gets Nothing for book,
                ' page, volume/certificate and instrument name.
                Dim instruments = _GetPrimaryInstruments(rows.Select(Function(row) row.d.DocumentId).ToList(), ctx)

                ' A missing record date becomes Date's default value, so such documents sort
                ' first. Ties fall through to the padded document number, related number, book and
                ' page. For example, with width 20, "99" becomes 18 zeros followed by "99", which
                ' sorts before the padded "123".
                Return rows.Select(Function(row) New RelatedFromDocument With {
                    .PrimaryId = row.r.PrimaryId,
                    .PrimaryDocumentId = row.r.RelatedDocumentId,
                    .RelatedDocumentId = row.r.RelatedDocumentId,
                    .DocumentId = row.d.DocumentId,
                    .DocumentNumber = row.d.DocumentNumber,
                    .DocumentNumberPadded = row.d.DocumentNumberPadded,
                    .RecordDateTime = row.d.DateRecorded.GetValueOrDefault(),
                    .CreateDateTime = row.d.CreateDateTime,
                    .Pages = row.d.Pages.GetValueOrDefault(),
                    .Book = If(instruments.ContainsKey(row.d.DocumentId), instruments(row.d.DocumentId).Book, Nothing),
                    .Page = If(instruments.ContainsKey(row.d.DocumentId), instruments(row.d.DocumentId).Page, Nothing),
                    .VolCert = If(instruments.ContainsKey(row.d.DocumentId), instruments(row.d.DocumentId).VolCert, Nothing),
                    .InstrumentName = If(instruments.ContainsKey(row.d.DocumentId), instruments(row.d.DocumentId).InstrumentName, Nothing),
                    .IsFullRelease = row.r.FullRelease.GetValueOrDefault(),
                    .IsPartialRelease = row.r.PartialRelease.GetValueOrDefault(),
                    .SortOrder = row.r.SortOrder.GetValueOrDefault(),
                    .DocumentOrder = _PadForSort(row.d.DocumentNumber, 20),
                    .RelatedDocumentOrder = _PadForSort(row.r.RelatedDocumentNumber, 20),
                    .BookOrder = _PadForSort(row.r.RelatedBook, 30),
                    .PageOrder = _PadForSort(row.r.RelatedPage, 10)
                }).OrderBy(Function(item) item.RecordDateTime).
                   ThenBy(Function(item) item.DocumentOrder).
                   ThenBy(Function(item) item.RelatedDocumentOrder).
                   ThenBy(Function(item) item.BookOrder).
                   ThenBy(Function(item) item.PageOrder).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The documents the given ones relate to, for the export: as GetRelatedToDocumentsByDocumentId.
        ''' </summary>
        Public Function GetRelatedToDocumentsByDocumentIdForExport(documentIds As List(Of Integer)) As List(Of RelatedToDocument)
            ' Returns the same list and order as the non-export listing, with no changes for the
            ' export.
            Return GetRelatedToDocumentsByDocumentId(documentIds)
        End Function

        ''' <summary>
        ''' The documents that relate to this one, as the document form lists them.
        ''' </summary>
        Public Function GetRelatedFromDocumentsForUI(documentId As Long) As List(Of RelatedFromDocumentUI)
            ' CInt throws an OverflowException for a Long outside the Integer range. The ordering
            ' built by GetRelatedFromDocumentsByDocumentId is kept; only the fields the form shows
            ' are copied.
            Return GetRelatedFromDocumentsByDocumentId(New List(Of Integer) From {CInt(documentId)}).
                Select(Function(item) New RelatedFromDocumentUI With {
                    .DocumentId = item.DocumentId,
                    .DocumentNumber = item.DocumentNumber,
                    .InstrumentName = item.InstrumentName,
                    .Book = item.Book,
                    .Page = item.Page,
                    .VolCert = item.VolCert
                }).ToList()
        End Function

        ''' <summary>
        ''' The documents this one relates to, as the document form lists them; a relation recorded
        ''' only by number (RelatedDocID 0) keeps its number, book and page from the relation row.
        ''' </summary>
        Public Function GetRelatedToDocumentsForUI(documentId As Long) As List(Of RelatedToDocumentUI)
            ' DocumentId here takes the target's id (RelatedDocumentId), not the id passed in. For
            ' a relation recorded only by number, that id is 0.
            Return GetRelatedToDocumentsByDocumentId(New List(Of Integer) From {CInt(documentId)}).
                Select(Function(item) New RelatedToDocumentUI With {
                    .DocumentId = item.RelatedDocumentId,
                    .DocumentNumber = item.DocumentNumber,
                    .InstrumentName = item.InstrumentName,
                    .Book = item.Book,
                    .Page = item.Page,
                    .VolCert = item.VolCert
                }).ToList()
        End Function

        ''' <summary>
        ''' Loads the relation rows, then the target documents and their primary instruments in two
        ''' further queries, and joins them in memory through dictionaries keyed by document id.
        ''' </summary>
        Private Function _GetRelatedToDocumentsByDocumentId(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of RelatedToDocument)
            Dim rows = (From r In dbContext.RelatedDocumentEntities
                        Where documentIds.Contains(r.DocumentId)
                        Select r).ToList()
            ' Distinct keeps each target id once in the IN lists even when several relations point
            ' at the same document.
            Dim relatedIds As List(Of Integer) = rows.Select(Function(r) r.RelatedDocumentId).Distinct().ToList()
            ' ToList runs the query first, so the dictionary is built in memory. A
            ' RelatedDocumentId that matches no document row simply has no entry.
            Dim documents = (From d In dbContext.DocumentEntities
                             Where relatedIds.Contains(d.DocumentId)
                             Select d).ToList().ToDictionary(Function(d) d.DocumentId)
            ' Keyed by the targets' ids, so each relation row can find its target's primary
            ' instrument.
            Dim instruments = _GetPrimaryInstruments(relatedIds, dbContext)

            Return rows.Select(Function(r)
                                   ' A target with no document row (for example, RelatedDocID 0)
                                   ' yields Nothing here. Its padded number and create date are
                                   ' then Nothing, and its page count is 0.
                                   Dim document As DocumentEntity = If(documents.ContainsKey(r.RelatedDocumentId), documents(r.RelatedDocumentId), Nothing)
                                   ' Without a primary instrument, book, page and
                                   ' volume/certificate fall back to the values stored on the
                                   ' relation row, while the instrument name stays Nothing.
                                   Dim instrument As PrimaryInstrument = If(instruments.ContainsKey(r.RelatedDocumentId), instruments(r.RelatedDocumentId), Nothing)
                                   ' DocumentNumber always comes from the relation row, never from
                                   ' the target document, so number-only relations still show a
                                   ' number.
                                   Return New RelatedToDocument With {
                                       .PrimaryId = r.PrimaryId,
                                       .DocumentId = r.DocumentId,
                                       .RelatedDocumentId = r.RelatedDocumentId,
                                       .DocumentNumber = r.RelatedDocumentNumber,
                                       .DocumentNumberPadded = If(document IsNot Nothing, document.DocumentNumberPadded, Nothing),
                                       .CreateDateTime = If(document IsNot Nothing, document.CreateDateTime, Nothing),
                                       .Pages = If(document IsNot Nothing, document.Pages.GetValueOrDefault(), 0),
                                       .Book = If(instrument IsNot Nothing, instrument.Book, r.RelatedBook),
                                       .Page = If(instrument IsNot Nothing, instrument.Page, r.RelatedPage),
                                       .VolCert = If(instrument IsNot Nothing, instrument.VolCert, r.RelatedVolCert),
                                       .InstrumentName = If(instrument IsNot Nothing, instrument.InstrumentName, Nothing),
                                       .IsFullRelease = r.FullRelease.GetValueOrDefault(),
                                       .IsPartialRelease = r.PartialRelease.GetValueOrDefault(),
                                       .SortOrder = r.SortOrder.GetValueOrDefault()
                                   }
                               End Function).ToList()
        End Function

        ''' <summary>
        ''' The book, page, volume/certificate and instrument name of each document's primary
        ''' instrument, by document id.
        ''' </summary>
        Private Function _GetPrimaryInstruments(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As Dictionary(Of Integer, PrimaryInstrument)
            ' The inner join drops a primary link whose instrument row is missing. ToList moves
            ' the grouping into memory. A document with more than one primary link keeps the one
            ' the database returned first, because the query has no ordering.
            Return (From di In dbContext.DocumentInstrumentEntities
                    Join i In dbContext.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                    Where di.IsPrimary AndAlso documentIds.Contains(di.DocumentId)
                    Select New PrimaryInstrument With {.DocumentId = di.DocumentId, .Book = di.Book, .Page = di.Page, .VolCert = di.VolCert, .InstrumentName = i.Name}).
                ToList().GroupBy(Function(item) item.DocumentId).ToDictionary(Function(group) group.Key, Function(group) group.First())
        End Function

        ''' <summary>
        ''' Holder for the lookup result, used only inside this class.
        ''' </summary>
        Private Class PrimaryInstrument
            Public Property DocumentId As Integer
            Public Property Book As String
            Public Property Page As String
            Public Property VolCert As String
            Public Property InstrumentName As String
        End Class

        ''' <summary>
        ''' Left-pads text with zeros to a fixed width, keeping the rightmost characters, so numbers
        ''' held as text sort numerically ("99" before "123").
        ''' </summary>
        Private Shared Function _PadForSort(value As String, width As Integer) As String
            ' Nothing is treated as empty, so it pads to all zeros.
            Dim padded As String = New String("0"c, width) & If(value, String.Empty)
            ' Keeps the last width characters. For example, width 10 turns "123" into
            ' "0000000123", while width 3 turns "12345" into "345", dropping characters from the
            ' left.
            Return padded.Substring(padded.Length - width)
        End Function

    End Class
End Namespace
