Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data

''' <summary>
''' The receipt lookups ReceiptService hands on: a receipt written in one piece for a document,
''' receipt inputs, fee structure and fee input lookups.
''' </summary>
Partial Public Class ReceiptProcessor

  ''' <summary>
  ''' Saves the receipt, then its one item for documentId, then the item's transactions, and
  ''' returns the receipt number.
  ''' </summary>
  Public Function AddReceipt(receiptEntity As ReceiptEntity, receiptItemEntity As ReceiptItemEntity,
                             transactionEntities As List(Of TransactionEntity), documentId As Integer) As String
    Using dbContext = _NewDataContext(), transaction = dbContext.Database.BeginTransaction
      dbContext.ReceiptEntities.Add(receiptEntity)
      dbContext.SaveChanges()

      receiptItemEntity.ReceiptId = receiptEntity.ReceiptId
      receiptItemEntity.DocumentId = documentId
      dbContext.ReceiptItemEntities.Add(receiptItemEntity)
      dbContext.SaveChanges()

      For Each transactionEntity As TransactionEntity In transactionEntities
        transactionEntity.ReceiptId = receiptEntity.ReceiptId
        transactionEntity.ReceiptItemId = receiptItemEntity.ReceiptItemId
        transactionEntity.DocumentId = documentId
        dbContext.TransactionEntities.Add(transactionEntity)
      Next
      dbContext.SaveChanges()
      transaction.Commit()
      Return receiptEntity.ReceiptNumber
    End Using
  End Function

  ''' <summary>
  ''' The given receipt when receiptId is set, else the latest receipt with an item for the
  ''' document. A protected document's receipt is only handed to a user who may view it.
  ''' </summary>
  Public Function GetReceiptForDocument(docId As Integer, receiptId As Integer, canViewProtectedDocuments As Boolean) As ReceiptEntity
    Using dbContext = _NewDataContext()
      If Not canViewProtectedDocuments Then
        Dim isProtected As Boolean = (From di In dbContext.DocumentInstrumentEntities
                                      Join i In dbContext.InstrumentEntities On di.InstrumentId Equals i.InstrumentId
                                      Where di.DocumentId = docId AndAlso i.IsProtected).Any
        If isProtected Then Return Nothing
      End If
      If receiptId > 0 Then
        Return dbContext.ReceiptEntities.Where(Function(r) r.ReceiptId = receiptId).ToList.FirstOrDefault
      End If
      Return (From ri In dbContext.ReceiptItemEntities
              Join r In dbContext.ReceiptEntities On ri.ReceiptId Equals r.ReceiptId
              Where ri.DocumentId = docId
              Order By r.ReceiptDateTime Descending
              Select r).ToList.FirstOrDefault
    End Using
  End Function

  Public Sub UpdateReceiptInput(criteria As UpdateReceiptInputCriteria)
    Using dbContext = _NewDataContext()
      Dim receiptInput = dbContext.ReceiptInputEntities.Where(Function(ri) ri.ReceiptInputID = criteria.ReceiptInputId).ToList.FirstOrDefault
      If receiptInput IsNot Nothing Then
        receiptInput.FeeInputID = criteria.FeeInputId
        receiptInput.Value = criteria.Value
        dbContext.SaveChanges()
      End If
    End Using
  End Sub

  <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThroughMethod)>
  Public Function GetReceiptNumberFromId(receiptId As Integer) As String
    Return _receiptDal.GetReceiptNumberFromId(receiptId)
  End Function

  ''' <summary>
  ''' Fee input code to the value entered on the document's receipt, with the user's name under
  ''' "user" for formulas and labels that print who recorded it.
  ''' </summary>
  Public Function GetReceiptInputFeesForDocument(documentId As Integer, currentUserName As String) As Dictionary(Of String, String)
    Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Using dbContext = _NewDataContext()
      Dim values = (From ri In dbContext.ReceiptInputEntities
                    Join recItem In dbContext.ReceiptItemEntities On ri.ReceiptItemID Equals CType(recItem.ReceiptItemId, Integer?)
                    Join fi In dbContext.FeeInputEntities On ri.FeeInputID Equals fi.FeeInputID
                    Where recItem.DocumentId.HasValue AndAlso recItem.DocumentId.Value = documentId
                    Select fi.Code, ri.Value).ToList
      For Each value In values
        result(value.Code) = value.Value
      Next
    End Using
    result("user") = currentUserName
    Return result
  End Function

  Public Function GetFeeStructureName(feeStructureId As Integer) As String
    Using dbContext = _NewDataContext()
      Return dbContext.FeeStructureEntities.Where(Function(fs) fs.FeeStructureID = feeStructureId).Select(Function(fs) fs.Name).ToList.FirstOrDefault
    End Using
  End Function

  Public Function DoesFeeInputExist(feeInputCode As String) As Boolean
    Using dbContext = _NewDataContext()
      Return dbContext.FeeInputEntities.Any(Function(fi) fi.Code = feeInputCode)
    End Using
  End Function

  ''' <summary>
  ''' Names of the structure's fee items whose formula uses the fee input code.
  ''' </summary>
  Public Function GetFeesWithFeeInput(feeStructureId As Integer, feeInputCode As String) As List(Of String)
    Using dbContext = _NewDataContext()
      Return dbContext.FeeItemEntities _
        .Where(Function(fee) fee.FeeStructureId = feeStructureId AndAlso fee.Formula.Contains(feeInputCode)) _
        .Select(Function(fee) fee.Name).ToList
    End Using
  End Function

  ''' <summary>
  ''' Sum of the document's receipt item charges; Nothing when no receipt item names it.
  ''' </summary>
  Public Function GetChargeTotalForDocument(documentId As Integer) As Decimal?
    Using dbContext = _NewDataContext()
      Dim charges = dbContext.ReceiptItemEntities.Where(Function(ri) ri.DocumentId = documentId).Select(Function(ri) ri.ChargeTotal).ToList
      If charges.Count = 0 Then Return Nothing
      Return charges.Sum(Function(c) If(c, 0D))
    End Using
  End Function

  ''' <summary>
  ''' Codes of the fee inputs of the given internal type; with a fee structure, only those its
  ''' fee formulas use.
  ''' </summary>
  Public Function GetFeeInputCodeForInternalType(feeStructureId As Integer?, feeInputInternalType As FeeInputInternalTypes) As List(Of String)
    Dim internalType As String = feeInputInternalType.ToString
    Using dbContext = _NewDataContext()
      Dim codes = dbContext.FeeInputEntities.Where(Function(fi) fi.InternalType = internalType).Select(Function(fi) fi.Code).ToList
      If feeStructureId.HasValue Then
        Dim formulas = dbContext.FeeItemEntities.Where(Function(fee) fee.FeeStructureId = feeStructureId.Value).Select(Function(fee) fee.Formula).ToList
        codes = codes.Where(Function(code) formulas.Any(Function(f) f IsNot Nothing AndAlso f.Contains(code))).ToList
      End If
      Return codes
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
