Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO

Namespace DAL
    ''' <summary>
    ''' The document data access DocumentDal offers to callers that take it by contract: save a
    ''' document (alone, or from the data integration wizard with its child records), its charged
    ''' fees, and the record time already used on other receipts.
    ''' </summary>
    Public Interface IDocumentDal
        Function SaveDataIntegrationWizardDocumentAndChildRecords(documentEntity As DocumentEntity, parties As List(Of PartyWithAddressAndPt55Party), legalEntities As List(Of LegalEntity), relatedDocumentEntity As RelatedDocumentEntity, pt55Entity As Pt55Entity, birthAndDeathEntity As BirthAndDeathEntity) As String
        Sub SaveDocument(documentEntity As DocumentEntity)
        Function GetFeesForDocument(documentId As Long, canAccessPrivateFees As Boolean) As List(Of DocumentFee)
        Function GetRecordDateTimeExcludingReceiptId(recordDate As DateTime?, receiptId As Integer) As DateTime?
    End Interface
End Namespace
