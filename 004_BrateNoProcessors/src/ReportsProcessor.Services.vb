Imports System.Reflection
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Common.ReportCriteriaForms
Imports BrateNo.Common.Reports.Criteria
Imports BrateNo.Common.Reports.DesignerObjects
Imports BrateNo.Common.Reports.POCO
Imports BrateNo.DataAccess.DAL

''' <summary>
''' The report data ReportsService hands on: the listing, index, registration, receipt, revenue,
''' vital record and eRecording fee reports.
''' </summary>
Partial Public Class ReportsProcessor

#Region "Document reports"

    ''' <summary>
    ''' Loads the expiration documents first, then makes two more calls to fetch grantors and
    ''' grantees for their IDs, so the party subreports cover only documents in the main list.
    ''' </summary>
    Public Function GetExpirationReportData(criteria As ExpirationReportCriteria) As ExpirationReportData
        Dim documents = _reportsDal.Value.GetExpirationReportDocuments(criteria)
        ' Distinct keeps each document ID once even when a document yields several rows: rows for
        ' documents 5, 5 and 7 give the ID list [5, 7] for the party lookups.
        Dim documentIds = documents.Select(Function(item) item.DocumentID).Distinct().ToList()
        Return New ExpirationReportData With {
            .Documents = documents,
            .Grantors = _reportsDal.Value.GetPartySubreportItems(documentIds, PartyTypes.Grantor),
            .Grantees = _reportsDal.Value.GetPartySubreportItems(documentIds, PartyTypes.Grantee)}
    End Function

    ''' <summary>
    ''' The index's documents with their grantors, grantees, legals and related documents.
    ''' </summary>
    Public Function GetIndexReportData(criteria As IndexReportCriteria) As IndexReportData
        ' Every subreport below is keyed by the ID list built from these documents, so an empty
        ' document list passes empty ID lists to each lookup.
        Dim documents = _reportsDal.Value.GetIndexReportDocuments(criteria)
        Dim documentIds = documents.Select(Function(item) item.DocumentID).Distinct().ToList()
        Dim data As New IndexReportData With {.Documents = documents}
        data.Grantors = _reportsDal.Value.GetPartySubreportItems(documentIds, PartyTypes.Grantor)
        data.Grantees = _reportsDal.Value.GetPartySubreportItems(documentIds, PartyTypes.Grantee)
        ' Legals come from a LegalsDal built for this processor's database. The criteria's
        ' CanViewProtectedFields flag is handed on with the document IDs rather than masked here.
        data.Legals = _NewDal(Function(cs) New LegalsDal(cs), Function() New LegalsDal()).GetLegalsByDocumentId(New LegalsCriteria With {.DocumentIdFilter = documentIds, .CanViewProtectedFields = criteria.CanViewProtectedFields})
        ' One RelatedDocumentDal serves both directions of the document links: to other documents
        ' and from them.
        Dim relatedDal = _NewDal(Function(cs) New RelatedDocumentDal(cs), Function() New RelatedDocumentDal())
        data.RelatedToDocuments = relatedDal.GetRelatedToDocumentsByDocumentId(documentIds)
        data.RelatedFromDocuments = relatedDal.GetRelatedFromDocumentsByDocumentId(documentIds)
        Return data
    End Function

    ''' <summary>
    ''' Straight pass-through to the lazily built reports DAL; the result is a plain ID list that
    ''' holds no document data.
    ''' </summary>
    Public Function GetLienSearchReportDocumentIds(criteria As LienSearchReportCriteria) As List(Of Integer)
        Return _reportsDal.Value.GetLienSearchReportDocumentIds(criteria)
    End Function

    Public Function GetLienSearchReportDocuments(documentIds As List(Of Integer), canViewProtectedFields As Boolean) As List(Of LienSearchReportDocumentResult)
        Dim documents = _reportsDal.Value.GetLienSearchReportDocuments(documentIds)
        ' Masking changes the DAL's list in place, and that same list is returned. Each document
        ' is checked on its own, so only those related to a protected document lose fields.
        If Not canViewProtectedFields Then
            For Each document In documents
                _MaskProtectedDocument(document, document.DocumentId)
            Next
        End If
        Return documents
    End Function

    Public Function GetDocumentAndImagesCountReportData(criteria As DocumentAndImagesCountReportCriteria) As List(Of DocumentAndImagesCountReportItem)
        Return _reportsDal.Value.GetDocumentAndImagesCountReportData(criteria)
    End Function

    Public Function GetDocumentsNotValidatedReportData(criteria As DocumentsNotValidatedReportCriteria) As List(Of DocumentsNotValidatedReportItem)
        Return _reportsDal.Value.GetDocumentsNotValidatedReportData(criteria)
    End Function

    Public Function GetPageMismatchReportData(criteria As PageMismatchesReportCriteria) As List(Of PageMismatchesReportItem)
        Return _reportsDal.Value.GetPageMismatchReportData(criteria)
    End Function

    Public Function GetDocumentReportDocument(documentId As Integer, canViewProtectedInformation As Boolean) As DocumentReportDocumentResult
        Dim document = _reportsDal.Value.GetDocumentReportDocument(documentId)
        ' A missing document comes back as Nothing without masking. Masking runs only when the
        ' caller may not see protected information.
        If document IsNot Nothing AndAlso Not canViewProtectedInformation Then
            _MaskProtectedDocument(document, documentId)
        End If
        Return document
    End Function

    Public Function GetCustomDocumentReportData(documentId As Integer) As CustomDocumentFormDesignerDataItem
        Return _reportsDal.Value.GetCustomDocumentReportData(documentId)
    End Function

    Public Function GetCustomerDocumentReportDataByDocumentNumber(documentNumber As String) As CustomDocumentFormDesignerDataItem
        Return _reportsDal.Value.GetCustomDocumentReportDataByDocumentNumber(documentNumber)
    End Function

    Public Function GetAutoIndexDocumentsByRange(criteria As AutoIndexAuditReportCriteria) As List(Of AutoIndexDocument)
        Return _reportsDal.Value.GetAutoIndexDocumentsByRange(criteria)
    End Function

#End Region

#Region "Business registrations and concealed pistol licences"

    Public Function GetBusinessRegistrationReportItem(businessRegistrationId As Integer) As BusinessRegistrationReportItem
        Return _reportsDal.Value.GetBusinessRegistrationReportItem(businessRegistrationId)
    End Function

    Public Function GetBusinessRegistrationRenewalReportData(businessRegistrationIds As List(Of Integer)) As List(Of BusinessRegistrationReportItem)
        Return _reportsDal.Value.GetBusinessRegistrationRenewalReportData(businessRegistrationIds)
    End Function

    Public Function GetCPLRenewalReportItem(cplId As Integer) As CPLRenewalReportItem
        Return _reportsDal.Value.GetCPLRenewalReportItem(cplId)
    End Function

    Public Function GetCPLRenewalReportData(cplIds As List(Of Integer)) As List(Of CPLRenewalReportItem)
        Return _reportsDal.Value.GetCPLRenewalReportData(cplIds)
    End Function

#End Region

#Region "Receipts, revenue and fees"

    ''' <summary>
    ''' Like the other members of this region, this is a pass-through to the reports DAL, and no
    ''' protected-field masking is applied to its results.
    ''' </summary>
    Public Function GetFeeAndReceptionReportInstrumentSummaries(documentIds As List(Of Integer)) As List(Of FeeAndReceptionReportInstrumentSummary)
        Return _reportsDal.Value.GetFeeAndReceptionReportInstrumentSummaries(documentIds)
    End Function

    Public Function GetReceiptAdjustmentReportItems(criteria As AdjustmentReportCriteria) As List(Of AdjustmentReportItem)
        Return _reportsDal.Value.GetReceiptAdjustmentReportItems(criteria)
    End Function

    Public Function GetReceiptReportData(receiptId As Integer) As ReceiptDesignerDataItem
        Return _reportsDal.Value.GetReceiptReportData(receiptId)
    End Function

    Public Function GetReceiptReportDataByReceiptNumber(receiptNumber As String) As ReceiptDesignerDataItem
        Return _reportsDal.Value.GetReceiptReportDataByReceiptNumber(receiptNumber)
    End Function

    Public Function GetRevenueSummaryReportData(criteria As RevenueSummaryReportCriteria(Of RevenueSummaryReportItem)) As List(Of RevenueSummaryReportItem)
        Return _reportsDal.Value.GetRevenueSummaryReportData(criteria)
    End Function

    Public Function GetERecordingFeesInfo(startDate As Date, endDate As Date) As List(Of ERecordingFeesInfo)
        Return _reportsDal.Value.GetERecordingFeesInfo(startDate, endDate)
    End Function

    Public Function GetERecordingFeesReportDetails(startDate As Date, endDate As Date) As List(Of ERecordingFeesReportDetails)
        Return _reportsDal.Value.GetERecordingFeesReportDetails(startDate, endDate)
    End Function

#End Region

#Region "Birth and death records"

    ''' <summary>
    ''' Pass-through; the birth and death rows are returned without the masking that the lien search
    ''' and document reports apply.
    ''' </summary>
    Public Function GetBirthDeathRecords(criteria As BirthDeathRecordsReportCriteria) As List(Of BirthDeathRecordsData)
        Return _reportsDal.Value.GetBirthDeathRecords(criteria)
    End Function

    Public Function GetDeathAbstract(documentNumber As String) As AbstractOfDeath
        Return _reportsDal.Value.GetDeathAbstract(documentNumber)
    End Function

#End Region

    ''' <summary>
    ''' Chooses the constructor by the connection string. Nothing, "" or "   " runs withDefault, and
    ''' any other string is passed to withConnection. Because If evaluates only one branch, only the
    ''' chosen factory runs.
    ''' </summary>
    Private Function _NewDal(Of T)(withConnection As Func(Of String, T), withDefault As Func(Of T)) As T
        Return If(String.IsNullOrWhiteSpace(_connectionString), withDefault(), withConnection(_connectionString))
    End Function

    ''' <summary>
    ''' Blanks the protected fields the office selected on a document related to a protected
    ''' document, as the fee and reception report does.
    ''' </summary>
    Private Sub _MaskProtectedDocument(document As IProtectedDocument, documentId As Integer)
        ' Built with the connection string exactly as stored, whether blank or not, unlike the
        ' DALs made through _NewDal.
        Dim melriBexcessor As New MelriBexcessor(_connectionString)
        ' Documents not related to a protected document return here untouched, before any
        ' ProtectedFieldsProcessor is created.
        If Not melriBexcessor.IsDocumentRelatedToProtectedDocument(documentId) Then Return
        Dim protectedFieldsProcessor = _NewDal(Function(cs) New ProtectedFieldsProcessor(cs), Function() New ProtectedFieldsProcessor())
        ' Properties and interface maps are read from the runtime type, so the clearing works
        ' against the concrete row class's own properties rather than the interface alone.
        Dim documentType = document.GetType()
        Dim properties() As PropertyInfo = documentType.GetProperties()
        ' The interface map links IProtectedDocument's members to the methods that implement them
        ' on this type. This lets the processor blank the office's selected fields on whatever
        ' report row class it is given.
        protectedFieldsProcessor.ClearProtectedDocumentInterfaceFields(document, protectedFieldsProcessor.GetSelectedProtectedFields(), properties, documentType.GetInterfaceMap(GetType(IProtectedDocument)))
        ' Instrument fields are cleared only for documents that also implement
        ' IProtectedDocumentInstrument; other documents keep just the document-level clearing
        ' above.
        If TypeOf document Is IProtectedDocumentInstrument Then
            Dim instrument = DirectCast(document, IProtectedDocumentInstrument)
            protectedFieldsProcessor.ClearProtectedDocumentInstrumentInterfaceFields(instrument, protectedFieldsProcessor.GetSelectedProtectedFields(), properties, documentType.GetInterfaceMap(GetType(IProtectedDocumentInstrument)))
        End If
    End Sub

End Class
