' Lookup and uniqueness queries for the receipt data layer. Each method opens its own
' BrateNoDataContext from _connectionString in a Using block, runs one LINQ query, and
' materializes the result before the context is disposed. The methods share no state besides the
' connection string, so they can be called in any order.
Imports System.Data.Entity
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class ReceiptDal

    <ExcludeFromCodeCoverage(Reason:=ExcludeFromCodeCoverageReasons.TrivialMethod)>
    Public Function GetReceiptTransactionsInfo(receiptId As Integer) As List(Of VoidTransactionInfo)
        Using context = New BrateNoDataContext(_connectionString)
          ' A transaction is kept when Void is null or False, so only Void = True is excluded. A
          ' null Amount becomes 0. ToList runs the query inside the Using block, because deferred
          ' execution after disposal would fail.
          Return (From transaction In context.TransactionEntities
                Where (transaction.ReceiptId = receiptId) And (Not transaction.Void.HasValue OrElse Not transaction.Void.Value)
                Select New VoidTransactionInfo With {
             .Amount = If(transaction.Amount Is Nothing, 0, transaction.Amount.Value),
              .PaymnetType = transaction.PaymentType,
              .TransactionId = transaction.TransactionId,
              .TransactionType = transaction.TransactionType
          }).ToList()
        End Using
    End Function

    <ExcludeFromCodeCoverage(Reason:=ExcludeFromCodeCoverageReasons.TrivialMethod)>
    Public Function GetReceiptTypes() As List(Of String)
        Using context = New BrateNoDataContext(_connectionString)
            ' Blank types are filtered out. Distinct collapses repeats before the alphabetical
            ' sort, so each type appears once.
            Return (From receiptEntity In context.ReceiptEntities
                Where receiptEntity.Type <> String.Empty
                Select receiptEntity.Type).Distinct().OrderBy(Function(type) type).ToList()
        End Using
    End Function

    ''' <summary>
    ''' Returns a List of fee input codes (strings) of fee inputs not matched
    ''' </summary>
    Public Function GetUnmatchedFeeInputs(feeInputCodesToCheck As List(Of String)) As List(Of String)
        Using context = New BrateNoDataContext(_connectionString)
            ' The Contains on the in-memory list becomes a SQL IN filter. This returns only the
            ' requested codes that exist in the database.
            Dim allFeeinputCodes = (From feeItemEntity In context.FeeInputEntities
                            Where feeInputCodesToCheck.Contains(feeItemEntity.Code)
                            Order By feeItemEntity.Name
                            Select feeItemEntity.Code).ToList()

            ' The set difference is computed in memory, keeping the caller's order and duplicates.
            ' For example, checking A, B, C when only A and C exist returns B.
            Return feeInputCodesToCheck.Where(Function(x) allFeeinputCodes.Contains(x) = False).ToList()
        End Using
    End Function

    ''' <summary>
    ''' Returns a receipt for voiding,its receipt number and its type.
    ''' </summary>
    <ExcludeFromCodeCoverage(Reason:=ExcludeFromCodeCoverageReasons.TrivialMethod)>
    Public Function GetVoidReceipt(receiptId As Integer) As VoidReceipt
        Using context = New BrateNoDataContext(_connectionString)
            ' SingleOrDefault returns Nothing when no receipt has this id, and it throws if more
            ' than one does.
            Return (From receipt In context.ReceiptEntities
             Where receipt.ReceiptId = receiptId
                      Select New VoidReceipt() With {
                        .ReceiptNumber = receipt.ReceiptNumber,
                        .Type = receipt.Type
                      }).SingleOrDefault()

        End Using
    End Function

    <ExcludeFromCodeCoverage(Reason:=ExcludeFromCodeCoverageReasons.TrivialMethod)>
    Public Function IsCashDrawerNameUsed(cashDrawerNameToCheck As String, cashDrawerIdToExclude As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            ' Rows with the excluded id are ignored, so a drawer keeping its own name while being
            ' edited is not reported as a clash. Pass an id no row has to check against all
            ' drawers.
            Return (From cashDrawerEntity In context.CashDrawerEntities
                              Where (cashDrawerEntity.Name = cashDrawerNameToCheck) And cashDrawerEntity.CashDrawerID <> cashDrawerIdToExclude).Any()
        End Using
    End Function

    ''' <summary>
    ''' Checks whether the given code is already used by another fee input
    ''' </summary>
    <ExcludeFromCodeCoverage(Reason:=ExcludeFromCodeCoverageReasons.TrivialMethod)>
    Public Function IsFeeInputCodeUsed(codeToCheck As String, feeInputIdToExclude As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            ' Returns True only if some other fee input already has this code. For example, fee
            ' input 7 keeping code X gets False unless another fee input also has X.
            Return (From feeInputEntity In context.FeeInputEntities
                    Where (feeInputEntity.Code = codeToCheck) And feeInputEntity.FeeInputID <> feeInputIdToExclude).Any()
        End Using
    End Function

    ''' <summary>
    ''' Checks whether the given name is already used by another fee input
    ''' </summary>
    <ExcludeFromCodeCoverage(Reason:=ExcludeFromCodeCoverageReasons.TrivialMethod)>
    Public Function IsFeeInputNameUsed(feeInputNameToCheck As String, feeInputIdToExclude As Integer) As Boolean
        Using context = New BrateNoDataContext(_connectionString)
            ' Uses the same exclusion rule as the code check, applied to Name.
            Return (From feeInputEntity In context.FeeInputEntities
                              Where (feeInputEntity.Name = feeInputNameToCheck) And feeInputEntity.FeeInputID <> feeInputIdToExclude).Any()
        End Using
    End Function


End Class
End Namespace
