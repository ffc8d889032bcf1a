' Looks up receipt adjustment types by name or id and totals a receipt's transaction amounts. Each
' method opens its own data context on the class's connection string, runs a single query, and
' disposes the context before the result is returned, so calls share no state and can run in any
' order. Both totals ignore voided transactions.
Imports System.Data.Entity
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums

Namespace DAL
    Partial Public Class ReceiptDal

        ''' <summary>
        ''' Matches the name exactly as given; if two types share the name, SingleOrDefault throws
        ''' instead of picking one, and with no match the default of the selected id type is
        ''' returned.
        ''' </summary>
        <Common.Core.Attributes.ExcludeFromCodeCoverage(
            Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ReplicatingFailure)>
        Public Function GetAdjustmentTypeIdByName(
                          adjustmentType As String) As Integer?

            Using BrateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                Return (
                    From adjustmentTypeEntity In
                        BrateNoDataContext.ReceiptAdjustmentTypeEntities
                    Where (adjustmentTypeEntity.Name =
                           adjustmentType)
                    Select adjustmentTypeEntity.ReceiptAdjustmentTypeID).
                    SingleOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' With no match this returns Nothing; a second type with the same id would make
        ''' SingleOrDefault throw.
        ''' </summary>
        <Common.Core.Attributes.ExcludeFromCodeCoverage(
            Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ReplicatingFailure)>
        Public Function GetAdjustmentTypeEntity(
                          adjustmentTypeId As Integer) As ReceiptAdjustmentTypeEntity

            Using BrateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                Return (
                    From adjustmentTypeEntity In
                        BrateNoDataContext.ReceiptAdjustmentTypeEntities
                    Where (adjustmentTypeEntity.ReceiptAdjustmentTypeID =
                           adjustmentTypeId)
                    Select adjustmentTypeEntity).
                    SingleOrDefault()
            End Using
        End Function

        <Common.Core.Attributes.ExcludeFromCodeCoverage(
            Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ReplicatingFailure)>
        Public Function GetChangeAmount(receiptId As Integer) As Decimal

            ' The stored TransactionType text is compared with the enum member's name, so renaming
            ' that member would stop it matching existing rows.
            Dim changeTransactionType As String = TransactionTypes.Change.ToString

            Using BrateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                ' With no matching rows SQL SUM yields Nothing, which is returned as zero.
                Return (
                    From te In BrateNoDataContext.TransactionEntities
                    Where te.ReceiptId = receiptId And
                          te.Void = False And
                          te.TransactionType =
                          changeTransactionType
                    Select te.Amount).Sum().GetValueOrDefault()
            End Using
        End Function

        ''' <summary>
        ''' Example: unvoided rows of 20, -5 and 0 plus a voided row of 10 give 20. Change rows are
        ''' included here if their amount is positive.
        ''' </summary>
        <Common.Core.Attributes.ExcludeFromCodeCoverage(
            Reason:=Common.Enums.ExcludeFromCodeCoverageReasons.ReplicatingFailure)>
        Public Function GetPaidAmount(receiptId As Integer) As Decimal

            Using BrateNoDataContext As New Data.BrateNoDataContext(_connectionString)

                ' Only positive amounts of any transaction type are summed; zero and negative rows
                ' are left out. No match returns zero.
                Return (
                    From te In BrateNoDataContext.TransactionEntities
                    Where te.ReceiptId = receiptId And
                          te.Void = False And
                          te.Amount > 0
                    Select te.Amount).Sum().GetValueOrDefault()
            End Using
        End Function
    End Class
End Namespace
