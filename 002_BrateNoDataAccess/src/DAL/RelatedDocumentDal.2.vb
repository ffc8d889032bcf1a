Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class RelatedDocumentDal

        ''' <summary>
        ''' The documents that relate to the given ones (RelatedDocs rows whose RelatedDocID is one
        ''' of them), with the relating document's number, record date and primary instrument.
        ''' </summary>
        Public Function GetRelatedFromDocumentsByDocumentId(documentIds As List(Of Integer)) As List(Of RelatedFromDocument)
            Using ctx As BrateNoDataContext = New BrateNoDataContext(_connectionString)
                Dim rows = (From r In ctx.RelatedDocumentEntities
                            Join d In ctx.DocumentEntities On r.DocumentId Equals d.DocumentId
                            Where documentIds.Contains(r.RelatedDocumentId)
                            Select r, d,
                                   instrument = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault(),
                                   instrumentName = d.DocumentInstruments.Where(Function(di) di.IsPrimary).Select(Function(di) di.InstrumentEntity.Name).FirstOrDefault()).ToList()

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
                    .Book = If(row.instrument IsNot Nothing, row.instrument.Book, Nothing),
                    .Page = If(row.instrument IsNot Nothing, row.instrument.Page, Nothing),
                    .VolCert = If(row.instrument IsNot Nothing, row.instrument.VolCert, Nothing),
                    .InstrumentName = row.instrumentName,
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
            Return GetRelatedToDocumentsByDocumentId(documentIds)
        End Function

        ''' <summary>
        ''' The documents that relate to this one, as the document form lists them.
        ''' </summary>
        Public Function GetRelatedFromDocumentsForUI(documentId As Long) As List(Of RelatedFromDocumentUI)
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

        Private Function _GetRelatedToDocumentsByDocumentId(documentIds As List(Of Integer), dbContext As BrateNoDataContext) As List(Of RelatedToDocument)
            Dim rows = (From r In dbContext.RelatedDocumentEntities
                        Where documentIds.Contains(r.DocumentId)
                        From d In dbContext.DocumentEntities.Where(Function(doc) doc.DocumentId = r.RelatedDocumentId).DefaultIfEmpty()
                        Select r, d,
                               instrument = d.DocumentInstruments.Where(Function(di) di.IsPrimary).FirstOrDefault(),
                               instrumentName = d.DocumentInstruments.Where(Function(di) di.IsPrimary).Select(Function(di) di.InstrumentEntity.Name).FirstOrDefault()).ToList()

            Return rows.Select(Function(row) New RelatedToDocument With {
                .PrimaryId = row.r.PrimaryId,
                .DocumentId = row.r.DocumentId,
                .RelatedDocumentId = row.r.RelatedDocumentId,
                .DocumentNumber = row.r.RelatedDocumentNumber,
                .DocumentNumberPadded = If(row.d IsNot Nothing, row.d.DocumentNumberPadded, Nothing),
                .CreateDateTime = If(row.d IsNot Nothing, row.d.CreateDateTime, Nothing),
                .Pages = If(row.d IsNot Nothing, row.d.Pages.GetValueOrDefault(), 0),
                .Book = If(row.instrument IsNot Nothing, row.instrument.Book, row.r.RelatedBook),
                .Page = If(row.instrument IsNot Nothing, row.instrument.Page, row.r.RelatedPage),
                .VolCert = If(row.instrument IsNot Nothing, row.instrument.VolCert, row.r.RelatedVolCert),
                .InstrumentName = row.instrumentName,
                .IsFullRelease = row.r.FullRelease.GetValueOrDefault(),
                .IsPartialRelease = row.r.PartialRelease.GetValueOrDefault(),
                .SortOrder = row.r.SortOrder.GetValueOrDefault()
            }).ToList()
        End Function

        ''' <summary>
        ''' Left-pads text with zeros to a fixed width, keeping the rightmost characters, so numbers
        ''' held as text sort numerically ("99" before "123").
        ''' </summary>
        Private Shared Function _PadForSort(value As String, width As Integer) As String
            Dim padded As String = New String("0"c, width) & If(value, String.Empty)
            Return padded.Substring(padded.Length - width)
        End Function

    End Class
End Namespace
