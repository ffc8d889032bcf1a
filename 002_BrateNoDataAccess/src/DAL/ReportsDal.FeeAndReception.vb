Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL

    Partial Public Class ReportsDal

#Region "Fee and Reception Report queries"

        ''' <summary>
        ''' One row per document and its primary instrument, with the fields the criteria filter on.
        ''' The class and instrument group ids are left out; the filtered queries below add them.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
        Private Function _BuildFeeAndReceptionReportBasicQuery(ByVal dbContext As BrateNoDataContext) As IQueryable(Of FeeAndReceptionReportIntermediateItem)

            ' The document, primary-instrument and instrument joins are inner joins. A document
            ' with no primary instrument link gives no row, and one with two primary links gives
            ' two rows. The four builders repeat the same joins and filter, and their rows differ
            ' only in the id collections they add. A change to the join shape must therefore be
            ' made in every builder, or the criteria filters would select different documents.
            ' Duplicate rows are removed later by DistinctBy on DocumentId in
            ' GetFeeAndReceptionReportDocumentIds.
            Return From document In dbContext.DocumentEntities
                   Join documentInstrument In dbContext.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                   Join instrument In dbContext.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                   Where documentInstrument.IsPrimary
                   Select New FeeAndReceptionReportIntermediateItem With {
                       .DocumentId = document.DocumentId,
                       .DocumentNumber = document.DocumentNumber,
                       .RecordDateTime = document.DateRecorded,
                       .DepartmentId = document.DepartmentId,
                       .CustomerId = document.CustomerId,
                       .BookTypeId = instrument.BookTypeId,
                       .RestrictedInstrument = instrument.Restricted}

        End Function

        ''' <summary>
        ''' The basic query with the ids of each document's classes.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
        Private Function _BuildFeeAndReceptionReportFilterByDocumentClassQuery(ByVal dbContext As BrateNoDataContext) As IQueryable(Of FeeAndReceptionReportIntermediateItem)

            ' DocumentClassIds is a correlated subquery, so each document still yields one item
            ' and its class ids are gathered into a collection. Class rows whose ClassId is null
            ' are skipped, so a document whose class rows all have no ClassId gets an empty
            ' collection.
            Return From document In dbContext.DocumentEntities
                   Join documentInstrument In dbContext.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                   Join instrument In dbContext.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                   Where documentInstrument.IsPrimary
                   Select New FeeAndReceptionReportIntermediateItem With {
                       .DocumentId = document.DocumentId,
                       .DocumentNumber = document.DocumentNumber,
                       .RecordDateTime = document.DateRecorded,
                       .DepartmentId = document.DepartmentId,
                       .CustomerId = document.CustomerId,
                       .BookTypeId = instrument.BookTypeId,
                       .RestrictedInstrument = instrument.Restricted,
                       .DocumentClassIds = (From documentClass In dbContext.DocumentClassEntities
                                           Where documentClass.DocumentId = document.DocumentId AndAlso documentClass.ClassId.HasValue
                                           Select documentClass.ClassId.Value)}

        End Function

        ''' <summary>
        ''' The basic query with the groups of each document's primary instrument.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
        Private Function _BuildFeeAndReceptionReportFilterByInstrumentGroupQuery(ByVal dbContext As BrateNoDataContext) As IQueryable(Of FeeAndReceptionReportIntermediateItem)

            ' The group ids are matched on the instrument id, not the document id. Every document
            ' whose primary instrument is the same instrument therefore carries the same
            ' InstrumentGroupIds list. A primary instrument in no group gives an empty list.
            Return From document In dbContext.DocumentEntities
                   Join documentInstrument In dbContext.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                   Join instrument In dbContext.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                   Where documentInstrument.IsPrimary
                   Select New FeeAndReceptionReportIntermediateItem With {
                       .DocumentId = document.DocumentId,
                       .DocumentNumber = document.DocumentNumber,
                       .RecordDateTime = document.DateRecorded,
                       .DepartmentId = document.DepartmentId,
                       .CustomerId = document.CustomerId,
                       .BookTypeId = instrument.BookTypeId,
                       .RestrictedInstrument = instrument.Restricted,
                       .InstrumentGroupIds = (From groupInstrument In dbContext.InstrumentGroupInstrumentEntities
                                             Where groupInstrument.InstrumentId = instrument.InstrumentId
                                             Select groupInstrument.InstrumentGroupId)}

        End Function

        ''' <summary>
        ''' The basic query with both the class ids and the instrument group ids.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
        Private Function _BuildFeeAndReceptionReportFilterByInstrumentGroupAndDocumentClassQuery(ByVal dbContext As BrateNoDataContext) As IQueryable(Of FeeAndReceptionReportIntermediateItem)

            ' The two subqueries are independent, so a document with 3 class ids and 2 group ids
            ' gets one item holding both lists, not 6 joined rows. The class-id rule (nulls
            ' skipped) and the group-id rule (matched by instrument) are the same as in the two
            ' single-filter builders above.
            Return From document In dbContext.DocumentEntities
                   Join documentInstrument In dbContext.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                   Join instrument In dbContext.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                   Where documentInstrument.IsPrimary
                   Select New FeeAndReceptionReportIntermediateItem With {
                       .DocumentId = document.DocumentId,
                       .DocumentNumber = document.DocumentNumber,
                       .RecordDateTime = document.DateRecorded,
                       .DepartmentId = document.DepartmentId,
                       .CustomerId = document.CustomerId,
                       .BookTypeId = instrument.BookTypeId,
                       .RestrictedInstrument = instrument.Restricted,
                       .DocumentClassIds = (From documentClass In dbContext.DocumentClassEntities
                                           Where documentClass.DocumentId = document.DocumentId AndAlso documentClass.ClassId.HasValue
                                           Select documentClass.ClassId.Value),
                       .InstrumentGroupIds = (From groupInstrument In dbContext.InstrumentGroupInstrumentEntities
                                             Where groupInstrument.InstrumentId = instrument.InstrumentId
                                             Select groupInstrument.InstrumentGroupId)}

        End Function

        ''' <summary>
        ''' The report rows of the given documents: the document, its primary instrument, its fees
        ''' (the fee transactions not voided, shown as a positive total), classes and assessor
        ''' numbers.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ComplexQuery)>
        Private Function _BuildMainFeeAndReceptionReportQuery(ByVal dbContext As BrateNoDataContext,
                                                              ByVal documentIds As List(Of Integer)) As IQueryable(Of FeeAndReceptionReportIntermediateItem)

            ' The enum's name is turned into a string before the query, so the query only compares
            ' TransactionType against this captured value. It matches the 'Fee' literal that the
            ' PT-55 SQL uses for the same column.
            Dim transactionTypeFee As String = TransactionTypes.Fee.ToString

            ' documentIds.Contains limits the rows to the ids found by
            ' GetFeeAndReceptionReportDocumentIds, so an empty list returns no rows. The fee total
            ' counts only rows of type Fee whose Void is null or false, and it is negated because
            ' fee amounts are summed as negatives, as in GetReceiptReportPaymentSummary. For
            ' example, unvoided fees of -10 and -5 give Fees = 15. BookOrder, PageOrder and
            ' VolOrder copy Book, Page and VolCert and are the keys
            ' GetFeeAndReceptionReportDocuments sorts on. That sort runs before its in-memory
            ' DistinctBy, which keeps the first row per document, so the order survives.
            ' AssessorNumbers are ordered by Sort, while Classes have no order applied.
            Return From document In dbContext.DocumentEntities
                   Join documentInstrument In dbContext.DocumentInstrumentEntities On document.DocumentId Equals documentInstrument.DocumentId
                   Join instrument In dbContext.InstrumentEntities On documentInstrument.InstrumentId Equals instrument.InstrumentId
                   Where documentInstrument.IsPrimary AndAlso documentIds.Contains(document.DocumentId)
                   Select New FeeAndReceptionReportIntermediateItem With {
                       .DocumentId = document.DocumentId,
                       .DocumentNumber = document.DocumentNumber,
                       .RecordDateTime = document.DateRecorded,
                       .DocumentDate = document.DocumentDate,
                       .DepartmentId = document.DepartmentId,
                       .CustomerId = document.CustomerId,
                       .BookTypeId = instrument.BookTypeId,
                       .RestrictedInstrument = instrument.Restricted,
                       .Instrument = instrument.Name,
                       .Book = documentInstrument.Book,
                       .BookOrder = documentInstrument.Book,
                       .Page = documentInstrument.Page,
                       .PageOrder = documentInstrument.Page,
                       .VolCert = documentInstrument.VolCert,
                       .VolOrder = documentInstrument.VolCert,
                       .Pages = document.Pages,
                       .Consideration = document.Consideration,
                       .MortgageAmount = document.MortgageAmount,
                       .FileNumber = document.FileNumber,
                       .Notes = document.Notes,
                       .UCCDescription = document.UCCDescription,
                       .ReceivedFrom = document.ReceivedFrom,
                       .ReturnTo = document.ReturnTo,
                       .ReturnAddressLine1 = document.ReturnAddressLine1,
                       .ReturnAddressLine2 = document.ReturnAddressLine2,
                       .ReturnCity = document.ReturnCity,
                       .ReturnState = document.ReturnState,
                       .ReturnZip = document.ReturnZip,
                       .DateReturned = document.DateReturned,
                       .Fees = -(From fee In dbContext.TransactionEntities
                                 Where fee.DocumentId = document.DocumentId AndAlso fee.TransactionType = transactionTypeFee AndAlso
                                       (Not fee.Void.HasValue OrElse Not fee.Void.Value)
                                 Select fee.Amount).Sum(),
                       .Classes = (From documentClass In dbContext.DocumentClassEntities
                                  Where documentClass.DocumentId = document.DocumentId
                                  Select documentClass.RelatedClassEntity.ClassName),
                       .AssessorNumbers = (From assessorNumber In dbContext.AssessorNumberEntities
                                          Where assessorNumber.DocumentId = document.DocumentId
                                          Order By assessorNumber.Sort
                                          Select assessorNumber.AssessorNumber1)}

        End Function

#End Region

    End Class

End Namespace
