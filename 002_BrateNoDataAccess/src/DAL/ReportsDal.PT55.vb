Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class ReportsDal

#Region "PT55 queries"

        ''' <summary>
        ''' One row per document recorded between @startDate and @endDate that has PT-55 data: the
        ''' document, its primary instrument, its PT-55 fields and its unvoided fees.
        ''' </summary>
        Private Const PT55IntermediaryReportSql As String =
            "SELECT Documents.DocID AS DocumentId, Documents.DocNumber AS DocumentNumber, Documents.RecordDateTime, " &
            "DocInstruments.Book, DocInstruments.Page, PT55.SeqNumber AS SequenceNumber, ISNULL(PT55.ParcelNo, '') AS ParcelNumber, " &
            "PT55.RN AS RNNumber, PT55.ExemptionNo AS ExemptionNumber, ISNULL(PT55.Memo, '') AS Memo, Documents.Notes, " &
            "Instruments.Name AS InstrumentName, Documents.Consideration, Documents.DocumentDate, " &
            "(SELECT SUM(Transactions.Amount) FROM Transactions WHERE Transactions.DocumentID = Documents.DocID " &
            "AND Transactions.TransactionType = 'Fee' AND (Transactions.Void IS NULL OR Transactions.Void = 0)) AS TransferFee " &
            "FROM Documents " &
            "INNER JOIN PT55 ON PT55.DocID = Documents.DocID " &
            "INNER JOIN DocInstruments ON DocInstruments.DocID = Documents.DocID AND DocInstruments.IsPrimary = 1 " &
            "INNER JOIN Instruments ON Instruments.InstrumentID = DocInstruments.InstrumentID " &
            "WHERE Documents.RecordDateTime >= @startDate AND Documents.RecordDateTime <= @endDate"

        ''' <summary>
        ''' A context for one query; the query's rows are read into a list before it is let go.
        ''' </summary>
        Private ReadOnly Property Db As BrateNoDataContext
            Get
                Return New BrateNoDataContext(_connectionString)
            End Get
        End Property

        ''' <summary>
        ''' The grantors and grantees of the documents with their addresses, in sort order.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
        Private Function _GetPartiesForDocuments(ByVal documentIds As List(Of Integer)) As List(Of PT55Party)

            Dim grantor As Integer = PartyTypes.Grantor
            Dim grantee As Integer = PartyTypes.Grantee

            Using dataContext As New BrateNoDataContext(_connectionString)
                Return (From party In dataContext.PartyEntities
                        Group Join address In dataContext.PartyAddressEntities On party.PartyId Equals address.PartyId Into addresses = Group
                        From partyAddress In addresses.DefaultIfEmpty()
                        Where documentIds.Contains(party.DocumentId) AndAlso (party.PartyType = grantor OrElse party.PartyType = grantee)
                        Order By party.DocumentId, party.SortOrder
                        Select New With {party.DocumentId, party.PartyName, party.PartyType, party.SortOrder, partyAddress}).
                        ToList().
                        Select(Function(row) New PT55Party With {
                            .DocumentID = row.DocumentId,
                            .PartyName = row.PartyName,
                            .Type = CType(row.PartyType, PartyTypes),
                            .Sort = row.SortOrder,
                            .AddressLine1 = row.partyAddress?.AddressLine1,
                            .AddressLine2 = row.partyAddress?.AddressLine2,
                            .City = row.partyAddress?.City,
                            .State = row.partyAddress?.State,
                            .ZipCode = row.partyAddress?.ZipCode}).ToList()
            End Using

        End Function

        ''' <summary>
        ''' The legal description a filing prints, which filings are grouped by when the additional
        ''' legals are not printed per instrument.
        ''' </summary>
        Private Function _GetPT55LegalDescriptionForGrouping(ByVal item As PT55IntermediaryResult, ByVal args As PT55ReportArgs) As String
            Return _FormatPT55Legal(If(item.Legals, New List(Of LegalEntity)), args).MainLegalDescription
        End Function

#End Region

    End Class

End Namespace
