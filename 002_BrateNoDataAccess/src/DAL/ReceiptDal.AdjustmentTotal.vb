' Sums the amounts of adjustment-type receipt transactions in the database, leaving out voided
' transactions and voided receipts. A base join of transactions to their receipts is built first.
' Each optional filter in the criteria adds a Where clause only when it is set, so unset filters
' match everything. The rows are pulled into a list before summing, so the sum is done in memory.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Core.Attributes

Namespace DAL
Partial Public Class ReceiptDal

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ServiceMethods)>
    Public Function GetAdjustmentTotal(criteria As TransactionCriteria) As Decimal
        Dim transactionType As String = ReceiptTypes.Adjustment.ToString
        Using context As New BrateNoDataContext(_connectionString)
            ' A null Void counts as not voided, so only rows marked True are dropped, on either
            ' side of the join.
            Dim query = From transactionEntity In context.TransactionEntities.Where(Function(item) Not item.Void.HasValue OrElse Not item.Void.Value)
                        Join receiptEntity In context.ReceiptEntities.Where(Function(item) Not item.Void.HasValue OrElse Not item.Void.Value)
                        On transactionEntity.ReceiptId Equals receiptEntity.ReceiptId
                        Where receiptEntity.Type = transactionType
                        Select New With {
                            .AccountID = transactionEntity.AccountId,
                            .AffectsCash = transactionEntity.AffectsCash,
                            .Amount = transactionEntity.Amount,
                            .CashDrawerId = receiptEntity.CashDrawerId,
                            .ReceiptDateTime = receiptEntity.ReceiptDateTime,
                            .ReceiptNumber = receiptEntity.ReceiptNumber,
                            .TransactionType = transactionEntity.TransactionType,
                            .UserId = receiptEntity.UserId
                        }

            If criteria.AffectsCashFilter.HasValue Then
                query = query.Where(Function(item) item.AffectsCash = criteria.AffectsCashFilter.Value)
            End If

            ' Applies only when both bounds are set, and both ends are inclusive. Receipts with no
            ' date drop out.
            If criteria.BeginDate.HasValue AndAlso criteria.EndDate.HasValue Then
                query = query.Where(Function(result) result.ReceiptDateTime.HasValue AndAlso (result.ReceiptDateTime.Value >= criteria.BeginDate.Value AndAlso result.ReceiptDateTime.Value <= criteria.EndDate.Value))
            End If

            If criteria.CashDrawerFilter.HasValue Then
                query = query.Where(Function(result) result.CashDrawerId.HasValue AndAlso result.CashDrawerId.Value = criteria.CashDrawerFilter.Value)
            End If

            ' Receipt numbers are compared as text, not as numbers. For a range of "1" to "2",
            ' "10" falls inside it and "9" does not.
            If Not String.IsNullOrWhiteSpace(criteria.ReceiptNumberRangeBegin) AndAlso Not String.IsNullOrWhiteSpace(criteria.ReceiptNumberRangeEnd) Then
                query = query.Where(Function(result) result.ReceiptNumber >= criteria.ReceiptNumberRangeBegin _
                                    AndAlso result.ReceiptNumber <= criteria.ReceiptNumberRangeEnd)
            End If

            If criteria.RevenueAccountFilters.Any Then
                ' The account ID is cast to Integer to match the filter list.
                query = query.Where(Function(item) criteria.RevenueAccountFilters.Contains(CInt(item.AccountID)))
            End If

            '1/18/2017 ICS-1223 Add cashier filter
            If criteria.UserIdFilter.HasValue Then
                query = query _
                        .Where(Function(result) result.UserId.HasValue AndAlso result.UserId = criteria.UserIdFilter.Value)
            End If

            ' Null amounts are skipped by the sum. An empty result sums to 0 rather than null, so
            ' .Value yields 0.
            Return query.ToList().Sum(Function(x) x.Amount).Value
        End Using
    End Function

End Class
End Namespace
