' Data-access routines for receipts and related lookups, each running LINQ queries against the
' data context. Most methods open their own context from _connectionString inside a Using block,
' so the context is disposed before the method returns. Update methods load one row, copy values
' onto it and save only if the row exists; a missing ID is silently ignored. VoidReceipt and
' UpdateReceiptMemo can instead work on a caller's context so their changes join a larger unit of
' work. Single-row lookups use SingleOrDefault, which returns the type's default when nothing
' matches and throws when more than one row matches.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace DAL
Partial Public Class ReceiptDal
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DALDebugEasier)>
    Public Sub UpdateReceiptAdjustmentType(receiptAdjustmentType As Common.POCO.ReceiptAdjustmentType)
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            Dim adjustmentType = (From adjustmentTypeEntity In
                                      dbContext.ReceiptAdjustmentTypeEntities
                                  Where adjustmentTypeEntity.ReceiptAdjustmentTypeID = receiptAdjustmentType.ReceiptAdjustmentTypeID
                                  Select adjustmentTypeEntity).SingleOrDefault()

            If adjustmentType IsNot Nothing Then
                ' AffectsCash and IsNegative are nullable on the input and read with Value, so
                ' either one left as Nothing throws InvalidOperationException before anything is
                ' saved.
                adjustmentType.AffectsCash = receiptAdjustmentType.AffectsCash.Value
                adjustmentType.Description = receiptAdjustmentType.Description
                adjustmentType.Name = receiptAdjustmentType.Name
                adjustmentType.PaymentTypeID = receiptAdjustmentType.PaymentTypeID
                adjustmentType.RevenueAccountID = receiptAdjustmentType.RevenueAccountID
                adjustmentType.IsNegative = receiptAdjustmentType.IsNegative.Value
                ' This runs only when the row was found, so an unknown ReceiptAdjustmentTypeID
                ' writes nothing and raises no error.
                dbContext.SaveChanges()
            End If
        End Using
    End Sub
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DALDebugEasier)>
    Public Sub UpdateFeeItemActiveStatus(feeItemId As Integer, isActive As Boolean)
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            Dim feeItem = (From feeItemEntity In dbContext.FeeItemEntities
                           Where feeItemEntity.FeeItemId = feeItemId
                           Select feeItemEntity).SingleOrDefault()

            If feeItem IsNot Nothing Then
                feeItem.Active = isActive
                ' As with adjustment types, an unknown feeItemId is a no-op.
                dbContext.SaveChanges()
            End If
        End Using
    End Sub
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DALDebugEasier)>
    Public Sub VoidReceipt(receiptId As Integer, voidReason As String, Optional outsideContext As Data.BrateNoDataContext = Nothing)
        ' Without a caller context, a private one is created and disposed here. With one, the
        ' caller owns its lifetime and this method leaves it open.
        If outsideContext Is Nothing Then
            Using dbContext = New Data.BrateNoDataContext(_connectionString)
                _VoidReceipt(receiptId, voidReason, dbContext)
            End Using
        Else
            _VoidReceipt(receiptId, voidReason, outsideContext)
        End If
    End Sub
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DALDebugSpeed)>
    Public Function GetReceiptIDFromNumber(receiptNumber As String) As Integer
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            Dim id = (From re In dbContext.ReceiptEntities
                      Where re.ReceiptNumber = receiptNumber
                      Select re.ReceiptId).SingleOrDefault()

            ' Receipt IDs are Integers, so an unmatched number returns 0, not Nothing. Callers
            ' must treat 0 as "not found".
            Return id
        End Using
    End Function
    Public Function GetReturnMethods(sourceId As Integer) As List(Of ReturnMethodEntity)
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            Dim result = (From methods In dbContext.ReturnMethodEntities
                          Join sourceMethods In dbContext.SourceReturnMethodsEntities
                          On methods.ReturnMethodID Equals sourceMethods.ReturnMethodID
                          Where sourceId <= 0 Or sourceMethods.SourceID = sourceId
                          Select methods
                          Distinct
                          Order By methods.ReturnMethodName).ToList()

            Return result
        End Using
    End Function
    <Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DALSimpleQuery)>
    Public Function GetSources() As List(Of SourceEntity)
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            Return (From sources In dbContext.SourceEntities
                    Select sources).ToList()
        End Using
    End Function
    Public Function GetReceiptNumberFromId(receiptId As Integer) As String
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            Dim receiptNumber As String = (From r In dbContext.ReceiptEntities
                                           Where r.ReceiptId = receiptId
                                           Select number = r.ReceiptNumber).SingleOrDefault()

            ' Returns Nothing when no receipt has this ID.
            Return receiptNumber
        End Using
    End Function
    Public Sub UpdateReceiptMemo(receiptId As Integer, memo As String, Optional outsideContext As Data.BrateNoDataContext = Nothing)
        If outsideContext Is Nothing Then
            Using dbContext = New Data.BrateNoDataContext(_connectionString)
                _UpdateReceiptMemo(receiptId, memo, dbContext)
            End Using
        Else
            _UpdateReceiptMemo(receiptId, memo, outsideContext)
        End If
    End Sub
    Public Function GetUserForReceipt(receiptId As Integer) As UserEntity
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            ' The inner join means a receipt whose UserId has no matching user gives the same
            ' Nothing result as a missing receipt.
            Dim user = (From u In dbContext.UserEntities
                        Join r In dbContext.ReceiptEntities On u.UserId Equals r.UserId
                        Where r.ReceiptId = receiptId
                        Select u).SingleOrDefault()

            Return user
        End Using
    End Function
    Public Function GetReceiptInputFees() As List(Of Common.POCO.ReceiptInputFee)
        Using dbContext = New Data.BrateNoDataContext(_connectionString)
            ' Builds one ReceiptInputFee for each fee input row, carrying its code and ID. Value
            ' starts as an empty string.
            Return (From fi In dbContext.FeeInputEntities
                    Select New Common.POCO.ReceiptInputFee() With
                               {.FeeInputCode = fi.Code,
                                .FeeInputId = fi.FeeInputID,
                                .Value = ""}).ToList()
        End Using
    End Function

    Private Sub _AddReceiptWithNoChildren(receiptEntity As ReceiptEntity, dbContext As Data.BrateNoDataContext)
        ' SaveChanges commits everything tracked by the given context, not just this receipt, so
        ' any earlier pending changes on a shared context are written too.
        dbContext.ReceiptEntities.Add(receiptEntity)
        dbContext.SaveChanges()
    End Sub
End Class
End Namespace
