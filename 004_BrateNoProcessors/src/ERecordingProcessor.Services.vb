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

    ''' <summary>
    ''' A context on this processor's database; a blank connection string means the default one, as
    ''' the DAL loaders do.
    ''' </summary>
    Private Function _NewDataContext() As BrateNoDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New BrateNoDataContext()
        Return New BrateNoDataContext(_connectionString)
    End Function

End Class
