Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Partial Public Class DocumentDal

        ''' <summary>
        ''' The document row and its instruments, or Nothing when no document has this id.
        ''' </summary>
        Public Function GetDocumentForDocumentForm(documentId As Integer) As DocumentFormDocument
            ' AsNoTracking returns an entity detached from the context. It can still be used after
            ' the context closes, below.
            Dim document As DocumentEntity
            Using ctx = New BrateNoDataContext(_connectionString)
                ' FirstOrDefault returns Nothing when the id is absent, and the early return then
                ' skips the instrument query.
                document = ctx.DocumentEntities.AsNoTracking().FirstOrDefault(Function(item) item.DocumentId = documentId)
            End Using
            If document Is Nothing Then Return Nothing
            ' The instruments come from a second, separate context opened by
            ' GetDocumentInstruments, not from the context closed above.
            Return New DocumentFormDocument With {.Document = document, .Instruments = GetDocumentInstruments(documentId)}
        End Function

        ''' <summary>
        ''' The document's instruments, the primary one first.
        ''' </summary>
        Public Function GetDocumentInstruments(documentId As Long) As List(Of DocumentInstrument)
            Using ctx = New BrateNoDataContext(_connectionString)
                ' The inner join drops document instrument rows whose instrument id has no
                ' instrument row. Sorting by IsPrimary descending puts True first, then names run
                ' alphabetically. For example, a primary Mortgage comes before a non-primary
                ' Assignment.
                Return (From documentInstrument In ctx.DocumentInstrumentEntities
                        Join instrument In ctx.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                        Where documentInstrument.DocumentId = documentId
                        Order By documentInstrument.IsPrimary Descending, instrument.Name
                        Select New DocumentInstrument With {.DocumentId = documentInstrument.DocumentId,
                                                            .InstrumentId = documentInstrument.InstrumentId,
                                                            .InstrumentCode = instrument.Code,
                                                            .InstrumentName = instrument.Name,
                                                            .IsPrimary = documentInstrument.IsPrimary,
                                                            .Book = documentInstrument.Book,
                                                            .VolCert = documentInstrument.VolCert,
                                                            .Page = documentInstrument.Page}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The document's number, department, record date and primary instrument, or Nothing when
        ''' no document has this id.
        ''' </summary>
        Public Function GetMinimalIndexingInfo(documentId As Integer) As DocumentIndexInfoMinimal
            Using ctx = New BrateNoDataContext(_connectionString)
                ' The primary instrument is read in a correlated subquery inside the same SQL
                ' query. Casting to Integer? makes a document without a primary instrument yield
                ' Nothing rather than 0. If several rows are flagged primary, FirstOrDefault picks
                ' one with no set order.
                Return (From document In ctx.DocumentEntities
                        Where document.DocumentId = documentId
                        Select New DocumentIndexInfoMinimal With {
                            .DocumentId = document.DocumentId,
                            .DocumentNumber = document.DocumentNumber,
                            .DepartmentId = document.DepartmentId,
                            .DateRecorded = document.DateRecorded,
                            .PrimaryInstrumentId = ctx.DocumentInstrumentEntities.Where(Function(item) item.DocumentId = documentId AndAlso item.IsPrimary).
                                                       Select(Function(item) CType(item.InstrumentId, Integer?)).FirstOrDefault()}).FirstOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' What the document was charged under each fee label code: the sum of its fee
        ''' transactions whose fee item carries that code.
        ''' </summary>
        Public Function GetLabelFeesForDocument(documentId As Integer) As List(Of LabelFee)
            Using ctx = New BrateNoDataContext(_connectionString)
                ' Rows with a null or empty label code are filtered out before grouping, so they
                ' add to no total. Grouping and summing run in the database, and ToList brings
                ' back one row per code.
                Dim rows = (From transaction In ctx.TransactionEntities
                            Join feeItem In ctx.FeeItemEntities On transaction.FeeItemId Equals feeItem.FeeItemId
                            Where transaction.DocumentId = documentId AndAlso
                                  feeItem.LabelCode IsNot Nothing AndAlso feeItem.LabelCode <> ""
                            Group transaction By feeItem.LabelCode Into codeTransactions = Group
                            Select LabelCode, Amount = codeTransactions.Sum(Function(item) item.Amount)).ToList()
                ' The database sum can come back null, and GetValueOrDefault turns that into 0.
                ' For example, amounts 10 and 5 under code A give one LabelFee with code A and
                ' amount 15.
                Return rows.Select(Function(row) New LabelFee With {.LabelCode = row.LabelCode, .Amount = row.Amount.GetValueOrDefault()}).ToList()
            End Using
        End Function

        ''' <summary>
        ''' The document's index fields for the single document export, filed under its primary
        ''' instrument, or Nothing when no document has this id. A context passed in stays open.
        ''' </summary>
        Public Function GetExportDocument(documentId As Integer, Optional outsideContext As BrateNoDataContext = Nothing) As ExportDocument
            ' A caller's context is used but never disposed here; only a context opened in this
            ' method is closed.
            If outsideContext Is Nothing Then
                Using ctx = New BrateNoDataContext(_connectionString)
                    Return _GetExportDocument(documentId, ctx)
                End Using
            Else
                Return _GetExportDocument(documentId, outsideContext)
            End If
        End Function

        Private Function _GetExportDocument(documentId As Integer, ctx As BrateNoDataContext) As ExportDocument
            ' Each Let becomes a lookup inside one SQL query. A missing primary instrument, book
            ' type or department leaves its projected fields Nothing instead of throwing.
            ' Restricted is given False explicitly when there is no instrument row, because its
            ' Boolean target cannot hold Nothing.
            Return (From document In ctx.DocumentEntities
                    Where document.DocumentId = documentId
                    Let primary = ctx.DocumentInstrumentEntities.FirstOrDefault(Function(item) item.DocumentId = documentId AndAlso item.IsPrimary)
                    Let instrument = ctx.InstrumentEntities.FirstOrDefault(Function(item) item.InstrumentId = primary.InstrumentId)
                    Let bookType = ctx.BookTypeEntities.FirstOrDefault(Function(item) item.BookTypeId = instrument.BookTypeId)
                    Let department = ctx.DepartmentEntities.FirstOrDefault(Function(item) item.DepartmentId = document.DepartmentId)
                    Select New ExportDocument With {
                        .DocumentId = document.DocumentId,
                        .DocumentNumber = document.DocumentNumber,
                        .DepartmentName = department.DepartmentName,
                        .RecordDateTime = document.DateRecorded,
                        .Instrument = instrument.Name,
                        .Restricted = If(instrument Is Nothing, False, instrument.Restricted),
                        .BookType = bookType.TypeName,
                        .Book = primary.Book,
                        .Page = primary.Page,
                        .VolCert = primary.VolCert,
                        .Pages = document.Pages,
                        .DocumentDate = document.DocumentDate,
                        .ReleasedBy = document.ReleasedBy,
                        .ReturnTo = document.ReturnTo,
                        .ReturnAddress1 = document.ReturnAddressLine1,
                        .ReturnAddress2 = document.ReturnAddressLine2,
                        .ReturnCity = document.ReturnCity,
                        .ReturnState = document.ReturnState,
                        .ReturnZip = document.ReturnZip,
                        .DateReturned = document.DateReturned,
                        .ValidatedDate = document.ValidatedDate,
                        .Notes = document.Notes,
                        .InternalNotes = document.InternalNotes,
                        .Consideration = document.Consideration,
                        .UCCDescription = document.UCCDescription,
                        .FileNumber = document.FileNumber,
                        .MortgageAmount = document.MortgageAmount,
                        .ExpirationDate = document.ExpirationDate}).FirstOrDefault()
        End Function

    End Class
End Namespace
