Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO

Namespace DAL
    ''' <summary>
    ''' The document data access DocumentDal offers to callers that take it by contract: save a
    ''' document, its charged fees, and the record time already used on other receipts.
    ''' </summary>
    Public Interface IDocumentDal
        Sub SaveDocument(documentEntity As DocumentEntity)
        Function GetFeesForDocument(documentId As Long, canAccessPrivateFees As Boolean) As List(Of DocumentFee)
        Function GetRecordDateTimeExcludingReceiptId(recordDate As DateTime?, receiptId As Integer) As DateTime?
    End Interface
End Namespace
