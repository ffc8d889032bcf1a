' Each method opens its own short-lived data context on _connectionString, finds one row by its
' key and then either answers a yes/no question or copies fields from a passed-in object onto the
' tracked entity and saves it. Calls share no state beyond the connection string, so they can run
' in any order. The remove and update methods do nothing when no row matches the key. Because
' every lookup uses SingleOrDefault, a key that matches more than one row throws instead of
' picking one.
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Utilities
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity

Namespace DAL
    Partial Public Class ReceiptDal

#Region "Variables"

#End Region

#Region "Receipt Methods"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataCallsAreNotTestable)>
        Public Function IsReceiptNumberUsed(receiptNumberToCheck As String) As Boolean
            ' Any() lets the database answer whether a matching row exists, so no receipt data is
            ' loaded. The result is True when at least one receipt has exactly this number.
            Using context As New BrateNoDataContext(_connectionString)
                Dim result = (From receiptEntity In context.ReceiptEntities
                              Where receiptEntity.ReceiptNumber = receiptNumberToCheck).Any()

                Return result
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataDeletesAreNotTestable)>
        Public Sub RemoveReceipt(receiptID As Integer)
            ' An unknown receiptID leaves the database untouched and raises no error. SaveChanges
            ' runs only when a row was found and marked for removal.
            Using context As New BrateNoDataContext(_connectionString)
                Dim receiptEntity As ReceiptEntity = (From re In context.ReceiptEntities
                                                            Where re.ReceiptId = receiptID
                                                            Select re).SingleOrDefault()
                ' A single SaveChanges on the same context that loaded the entity deletes the row.
                If receiptEntity IsNot Nothing Then
                    context.ReceiptEntities.Remove(receiptEntity)
                    context.SaveChanges()
                End If
            End Using
        End Sub

#End Region

#Region "Payment Type Methods"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataCallsAreNotTestable)>
        Public Function IsReferenceRequiredForPaymentType(paymentTypeId As Integer) As Boolean
            ' The result is True only when the payment type exists and its nullable
            ' ReferenceRequired flag holds True. An unknown id, a null flag and a False flag all
            ' give False.
            Using context As New BrateNoDataContext(_connectionString)
                ' The HasValue test stops a null ReferenceRequired from counting as required. The
                ' whole condition is translated into the query, so it is checked in the database.
                Dim result = (From paymentTypeEntity In context.PaymentTypeEntities
                              Where paymentTypeEntity.PaymentTypeID = paymentTypeId _
                                 And _
                                    paymentTypeEntity.ReferenceRequired.HasValue And paymentTypeEntity.ReferenceRequired).Any()

                Return result
            End Using
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataUpdatesAreNotTestable)>
        Public Sub UpdatePaymentType(paymentType As PaymentType)
            ' Every listed column is overwritten, so a partly filled PaymentType blanks or resets
            ' the fields it leaves unset. The key column is only used to find the row and is never
            ' changed.
            Using context As New BrateNoDataContext(_connectionString)
                Dim updatedPaymentTypeEntity As PaymentTypeEntity = (From paymentTypeEntity As PaymentTypeEntity In context.PaymentTypeEntities
                                                                     Where paymentTypeEntity.PaymentTypeID = paymentType.PaymentTypeID
                                                                     Select paymentTypeEntity).SingleOrDefault()
                If updatedPaymentTypeEntity IsNot Nothing Then

                    updatedPaymentTypeEntity.ChargeDefault = paymentType.ChargeDefault
                    updatedPaymentTypeEntity.DefaultRefund = paymentType.DefaultRefund
                    ' The entity's IsRefund column takes its value from the POCO's IsRefundType
                    ' property, so the two names differ here.
                    updatedPaymentTypeEntity.IsRefund = paymentType.IsRefundType
                    updatedPaymentTypeEntity.Name = paymentType.Name
                    updatedPaymentTypeEntity.NegativeRevenue = paymentType.NegativeRevenue
                    updatedPaymentTypeEntity.NonChargeDefault = paymentType.NonChargeDefault
                    updatedPaymentTypeEntity.OnAccount = paymentType.OnAccount
                    updatedPaymentTypeEntity.Reference = paymentType.Reference
                    updatedPaymentTypeEntity.ReferenceRequired = paymentType.ReferenceRequired

                    ' The entity was loaded by this same context, so SaveChanges writes the edited
                    ' properties back to the existing row.
                    context.SaveChanges()

                End If
            End Using
        End Sub

#End Region

#Region "Receipt Adjustment Methods"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataUpdatesAreNotTestable)>
        Public Sub UpdateReceiptAdjustment(adjustment As AdjustmentReceipt)
            ' Only the cash drawer, memo and user of an existing receipt change. All other receipt
            ' columns keep their stored values.
            Using context As New BrateNoDataContext(_connectionString)
                Dim updatedReceiptEntity As ReceiptEntity = (From receiptEntity As ReceiptEntity In context.ReceiptEntities
                                                                Where receiptEntity.ReceiptId = adjustment.ReceiptId
                                                                Select receiptEntity).SingleOrDefault()
                If updatedReceiptEntity IsNot Nothing Then

                    updatedReceiptEntity.CashDrawerId = adjustment.CashDrawerId
                    ' The entity's Memo column takes its value from the adjustment's ReceiptMemo
                    ' property.
                    updatedReceiptEntity.Memo = adjustment.ReceiptMemo
                    updatedReceiptEntity.UserId = adjustment.UserId

                    context.SaveChanges()

                End If
            End Using
        End Sub

#End Region

#Region "Cash Drawer Methods"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataUpdatesAreNotTestable)>
        Public Sub UpdateCashDrawer(cashDrawer As CashDrawer)
            ' Name, workstation and active state are replaced together. A CashDrawerId with no
            ' matching row does nothing.
            Using context As New BrateNoDataContext(_connectionString)
                Dim updatedCashDrawerEntity As CashDrawerEntity = (From cashDrawerEntity As CashDrawerEntity In context.CashDrawerEntities
                                                                   Where cashDrawerEntity.CashDrawerID = cashDrawer.CashDrawerId
                                                                   Select cashDrawerEntity).SingleOrDefault()
                If updatedCashDrawerEntity IsNot Nothing Then

                    ' The entity's Active column takes its value from the POCO's IsActive
                    ' property.
                    updatedCashDrawerEntity.Active = cashDrawer.IsActive
                    updatedCashDrawerEntity.Name = cashDrawer.Name
                    updatedCashDrawerEntity.Workstation = cashDrawer.Workstation

                    context.SaveChanges()

                End If
            End Using
        End Sub

#End Region

#Region "Fee (and Fee-related) Methods"

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataCallsAreNotTestable)>
        Public Function IsRevenueAccountSetupForAdjustmentType(adjustmentTypeId As Integer) As Boolean
            ' Starting at True means an adjustment type id with no matching row reports True, as
            ' if its revenue account were set up. Only a type that exists can give False.
            Dim result As Boolean = True
            Using context As New BrateNoDataContext(_connectionString)
                Dim adjustmentTypeEntity As ReceiptAdjustmentTypeEntity = (From adjustmentType As ReceiptAdjustmentTypeEntity In context.ReceiptAdjustmentTypeEntities
                                                                           Where adjustmentType.ReceiptAdjustmentTypeID = adjustmentTypeId).SingleOrDefault()
                If adjustmentTypeEntity IsNot Nothing Then
                    ' A revenue account counts as set up only when it has a positive id. For
                    ' example, Nothing gives False, 0 gives False and 7 gives True. AndAlso keeps
                    ' Value from being read when the id is null.
                    result = (adjustmentTypeEntity.RevenueAccountID.HasValue AndAlso adjustmentTypeEntity.RevenueAccountID.Value > 0)
                End If
            End Using

            Return result
        End Function

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataUpdatesAreNotTestable)>
        Public Sub UpdateFeeInput(feeInput As FeeInput)
            ' All nine listed columns are copied from the FeeInput, including CustomFieldID and
            ' PRIAName. Callers must therefore pass a fully populated object.
            Using context As New BrateNoDataContext(_connectionString)
                ' A FeeInputId with no matching row makes the method a no-op.
                Dim updatedFeeInputEntity As FeeInputEntity = (From feeInputEntity As FeeInputEntity In context.FeeInputEntities
                                                               Where feeInputEntity.FeeInputID = feeInput.FeeInputId
                                                               Select feeInputEntity).SingleOrDefault()
                If updatedFeeInputEntity IsNot Nothing Then

                    updatedFeeInputEntity.Code = feeInput.Code
                    updatedFeeInputEntity.CustomFieldID = feeInput.CustomFieldId
                    updatedFeeInputEntity.InternalType = feeInput.InternalType
                    updatedFeeInputEntity.LookupGroup = feeInput.LookupGroup
                    updatedFeeInputEntity.MaxLength = feeInput.MaxLength
                    updatedFeeInputEntity.Name = feeInput.Name
                    updatedFeeInputEntity.SortOrder = feeInput.SortOrder
                    updatedFeeInputEntity.Type = feeInput.Type
                    updatedFeeInputEntity.PRIAName = feeInput.PRIAName

                    context.SaveChanges()

                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataUpdatesAreNotTestable)>
        Public Sub UpdateFeeItem(feeItem As FeeItem)
            ' FeeStructureId is copied like the other fields, so this update can move a fee item
            ' under a different fee structure.
            Using context As New BrateNoDataContext(_connectionString)
                Dim updatedItemEntity As FeeItemEntity = (From itemEntity As FeeItemEntity In context.FeeItemEntities
                                                          Where itemEntity.FeeItemId = feeItem.FeeItemId
                                                          Select itemEntity).SingleOrDefault()
                If updatedItemEntity IsNot Nothing Then

                    updatedItemEntity.FeeStructureId = feeItem.FeeStructureId
                    updatedItemEntity.AccountId = feeItem.AccountId
                    updatedItemEntity.Name = feeItem.Name
                    updatedItemEntity.Formula = feeItem.Formula
                    updatedItemEntity.Active = feeItem.IsActive
                    updatedItemEntity.LabelCode = feeItem.LabelCode
                    updatedItemEntity.SeparateLineItem = feeItem.SeparateLineItem
                    ' MortgageRegReport takes its value from
                    ' IncludeInMortgageRegistrationReportTotals, and Active takes its value from
                    ' IsActive.
                    updatedItemEntity.MortgageRegReport = feeItem.IncludeInMortgageRegistrationReportTotals

                    context.SaveChanges()

                End If
            End Using
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DataUpdatesAreNotTestable)>
        Public Sub UpdateFeeStructure(feeStructure As FeeStructure)
            ' Only the active flag, the name and the RequirePagesInput setting of an existing
            ' structure are replaced.
            Using context As New BrateNoDataContext(_connectionString)
                Dim updatedFeeStructureEntity As FeeStructureEntity = (From feeStructureEntity As FeeStructureEntity In context.FeeStructureEntities
                                                                       Where feeStructureEntity.FeeStructureID = feeStructure.FeeStructureId
                                                                       Select feeStructureEntity).SingleOrDefault()
                If updatedFeeStructureEntity IsNot Nothing Then

                    updatedFeeStructureEntity.Active = feeStructure.IsActive
                    updatedFeeStructureEntity.Name = feeStructure.Name
                    updatedFeeStructureEntity.RequirePagesInput = feeStructure.RequirePagesInput

                    ' The change is saved only when the structure was found. An unknown
                    ' FeeStructureId leaves the database unchanged.
                    context.SaveChanges()

                End If
            End Using
        End Sub

#End Region

    End Class
End Namespace
