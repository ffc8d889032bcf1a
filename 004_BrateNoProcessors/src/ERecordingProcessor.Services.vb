Imports BrateNo.Common
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

''' <summary>
''' The e-package documents and history and the e-vendor list that ERecordingService hands on.
''' </summary>
Partial Public Class ERecordingProcessor

    ''' <summary>
    ''' Takes every document off the package.
    ''' </summary>
    Public Sub DeleteEPackageDocuments(ePackageId As Integer)
        Using context = _NewDataContext()
            context.EPackageDocumentEntities.RemoveRange(context.EPackageDocumentEntities.Where(Function(d) d.EPackageID = ePackageId).ToList)
            context.SaveChanges()
        End Using
    End Sub

    Public Function GetAllEVendors() As List(Of EVendorEntity)
        Using context = _NewDataContext()
            Return context.EVendorEntities.OrderBy(Function(v) v.VendorName).ToList
        End Using
    End Function

    ''' <summary>
    ''' The package's history, oldest first.
    ''' </summary>
    Public Function GetHistoryRecords(packageId As Integer) As List(Of EPackageHistoryEntity)
        Using context = _NewDataContext()
            Return context.EPackageHistoryEntities.Where(Function(h) h.ePackageID = packageId).OrderBy(Function(h) h.DateTime).ToList
        End Using
    End Function

    ''' <summary>
    ''' The document's place in its package; 0 when it came in no package.
    ''' </summary>
    Public Function GetSequenceNumberForDocument(documentId As Long, wasCreatedFromHelperImage As Boolean) As Integer
        Using context = _NewDataContext()
            Return context.EPackageDocumentEntities.Where(Function(d) d.DocumentID = documentId AndAlso d.WasCreatedFromHelperImage = wasCreatedFromHelperImage) _
                .Select(Function(d) d.DocumentSequence).ToList.FirstOrDefault
        End Using
    End Function

    Public Sub PostEPackageHistoryEntity(ePackageHistoryEntity As EPackageHistoryEntity)
        _eRecordingDal.Value.PostEPackageHistoryEntity(ePackageHistoryEntity)
    End Sub

    ''' <summary>
    ''' The document at that place in the package, among the documents made from helper images or
    ''' among the others; 0 when there is none.
    ''' </summary>
    Public Function GetDocumentId(packageId As Integer, sequence As Integer, wasCreatedFromHelperImages As Boolean) As Integer
        Using context = _NewDataContext()
            Return context.EPackageDocumentEntities.Where(Function(d) d.EPackageID = packageId AndAlso d.DocumentSequence = sequence AndAlso d.WasCreatedFromHelperImage = wasCreatedFromHelperImages) _
                .Select(Function(d) d.DocumentID).ToList.FirstOrDefault
        End Using
    End Function

    Public Function GetDocumentItemsForPackage(ePackageId As Integer) As List(Of POCO.EPackageDocumentItem)
        Using context = _NewDataContext()
            Return (From pd In context.EPackageDocumentEntities
                    Join d In context.DocumentEntities On pd.DocumentID Equals d.DocumentId
                    Where pd.EPackageID = ePackageId
                    Order By pd.WasCreatedFromHelperImage, pd.DocumentSequence
                    Select New POCO.EPackageDocumentItem With {.EPackageDocumentId = pd.EPackageDocumentID, .EPackageId = pd.EPackageID,
                                                               .DocumentId = pd.DocumentID, .DocumentNumber = d.DocumentNumber,
                                                               .DocumentSequence = pd.DocumentSequence,
                                                               .WasCreatedFromHelperImage = pd.WasCreatedFromHelperImage}).ToList
        End Using
    End Function

    ''' <summary>
    ''' The grid rows of the given documents: number, primary instrument, record date and pages.
    ''' </summary>
    Public Function GetGridDocumentsForPackageDocuments(docIds As List(Of Integer)) As List(Of POCO.EPackageGridDocument)
        Using context = _NewDataContext()
            Return (From d In context.DocumentEntities
                    Join di In context.DocumentInstrumentEntities On d.DocumentId Equals di.DocumentId
                    Join i In context.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                    Where docIds.Contains(d.DocumentId) AndAlso di.IsPrimary
                    Order By d.DocumentNumber
                    Select New POCO.EPackageGridDocument With {.DocumentId = d.DocumentId, .DocumentNumber = d.DocumentNumber, .InstrumentName = i.Name,
                                                               .RecordDateTime = d.DateRecorded, .Pages = d.Pages}).ToList
        End Using
    End Function

    ''' <summary>
    ''' The receipts written for the package, with the sum of their items' charges.
    ''' </summary>
    Public Function GetReceiptsForPackage(ePackageId As Integer) As List(Of POCO.EPackageGridReceipt)
        Using context = _NewDataContext()
            Dim receipts = context.ReceiptEntities.Where(Function(r) r.EPackageId = ePackageId).OrderBy(Function(r) r.ReceiptDateTime).ToList
            Dim receiptIds = receipts.Select(Function(r) r.ReceiptId).ToList
            Dim charges = context.ReceiptItemEntities.Where(Function(ri) receiptIds.Contains(ri.ReceiptId)).Select(Function(ri) New With {ri.ReceiptId, ri.ChargeTotal}).ToList
            Return receipts.Select(Function(r) New POCO.EPackageGridReceipt With {
                                       .ReceiptId = r.ReceiptId, .ReceiptNumber = r.ReceiptNumber, .ReceiptDateTime = r.ReceiptDateTime, .CustomerName = r.CustomerName,
                                       .ChargeTotal = charges.Where(Function(c) c.ReceiptId = r.ReceiptId).Sum(Function(c) If(c.ChargeTotal, 0D))}).ToList
        End Using
    End Function

    ''' <summary>
    ''' Saves the customer, then the vendor with that customer, as SaveCustomer and SaveEVendor do;
    ''' the vendor waits while the customer has validation items.
    ''' </summary>
    Public Function SaveEVendorWithCustomer(updatedVendor As POCO.EVendor, customer As POCO.Customer, doValidation As Boolean) As POCO.Results.UpdateEVendorAndCustomerResult
        Dim result As New POCO.Results.UpdateEVendorAndCustomerResult
        Dim customerProcessor As CustomerProcessor = If(String.IsNullOrWhiteSpace(_connectionString), New CustomerProcessor(), New CustomerProcessor(_connectionString))
        result.ValidationItems.AddRange(customerProcessor.SaveCustomer(customer, doValidation))
        If Not result.ValidationItems.Any Then
            updatedVendor.CustomerID = customer.CustomerId
            result.ValidationItems.AddRange(SaveEVendor(updatedVendor, doValidation))
        End If
        result.CustomerId = customer.CustomerId
        result.EVendorId = updatedVendor.EVendorID
        Return result
    End Function

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
