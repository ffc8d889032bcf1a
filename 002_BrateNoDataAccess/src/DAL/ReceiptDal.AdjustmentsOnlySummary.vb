' Builds a per-account report of total transaction amounts for accounts whose every matching entry
' comes from an Arrear-type receipt. A LINQ query joins non-void transactions to non-void receipts
' and their accounts, optional criteria narrow it, and the rows are pulled into memory ordered by
' account. A single pass then groups consecutive rows per account, sums their amounts and drops
' any account that has a receipt of another type. The surviving totals are mapped to report items
' sorted by account name.
Imports BrateNo.Common.Objects
Imports BrateNo.Common
Imports BrateNo.Common.Reports
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.Security
Namespace DAL
Partial Public Class ReceiptDal
    <BrateNo.Common.Core.Attributes.ExcludeFromCodeCoverage(BrateNo.Common.Enums.ExcludeFromCodeCoverageReasons.PameterizedChangesFromOriginalCode)>
    Public Function GetAccountsWithAdjustmentsOnlySummary(criteria As BrateNo.Common.Criteria.TransactionCriteria) As List(Of Common.Reports.POCO.RevenueAccountAdjustmentReportItem)
        ' The context stays open until the ToList below runs the query; everything after that
        ' works on in-memory rows.
        Using db As New Data.BrateNoDataContext(_connectionString)
            ' Void is nullable on both transactions and receipts; a null counts as not void, so
            ' only rows explicitly marked True are dropped. A null SortOrder becomes 0.
            Dim selectQuery = (From transactionEntity In db.TransactionEntities.Where(Function(item) Not item.Void.HasValue OrElse Not item.Void.Value)
                               Join receiptEntity In db.ReceiptEntities.Where(Function(item) Not item.Void.HasValue OrElse Not item.Void.Value)
                                 On transactionEntity.ReceiptId Equals receiptEntity.ReceiptId
                               Join accountEntity In db.AccountEntities
                                On transactionEntity.AccountId Equals accountEntity.AccountId
                               Select New With {
                                      .AccountID = transactionEntity.AccountId,
                                      .AccountName = accountEntity.Name,
                                      .AccountNumber = accountEntity.AccountNumber,
                                      .AffectsCash = transactionEntity.AffectsCash,
                                      .Amount = transactionEntity.Amount,
                                      .CashDrawerId = receiptEntity.CashDrawerId,
                                      .ReceiptDateTime = receiptEntity.ReceiptDateTime,
                                      .ReceiptNumber = receiptEntity.ReceiptNumber,
                                      .ReceiptID = receiptEntity.ReceiptId,
                                      .ReceiptType = receiptEntity.Type,
                                      .SortOrder = If(accountEntity.SortOrder.HasValue, accountEntity.SortOrder.Value, 0),
                                      .TransactionType = transactionEntity.TransactionType,
                                      .UserId = receiptEntity.UserId}
                                     )
            ' Each filter is applied only when its criterion is set, so a criteria object with
            ' nothing set keeps every non-void row.
            If criteria.AffectsCashFilter.HasValue Then
                selectQuery = selectQuery.Where(Function(item) item.AffectsCash = criteria.AffectsCashFilter.Value)
            End If
            ' The date range needs both ends; with only one set, no date filter applies. Both
            ' bounds are inclusive, and receipts without a date are excluded.
            If criteria.BeginDate.HasValue AndAlso criteria.EndDate.HasValue Then
                selectQuery = selectQuery.Where(Function(result) result.ReceiptDateTime.HasValue AndAlso
                result.ReceiptDateTime.Value >= criteria.BeginDate.Value AndAlso
                result.ReceiptDateTime.Value <= criteria.EndDate.Value)
            End If
            If criteria.CashDrawerFilter.HasValue Then
                selectQuery = selectQuery.Where(Function(result) result.CashDrawerId.HasValue AndAlso result.CashDrawerId.Value = criteria.CashDrawerFilter.Value)
            End If

            ' Receipt numbers are compared as strings, so the inclusive range is lexical: "10"
            ' falls between "1" and "2".
            If Not String.IsNullOrWhiteSpace(criteria.ReceiptNumberRangeBegin) AndAlso
            Not String.IsNullOrWhiteSpace(criteria.ReceiptNumberRangeEnd) Then
                selectQuery = selectQuery.Where(Function(result) result.ReceiptNumber >= criteria.ReceiptNumberRangeBegin AndAlso
                    result.ReceiptNumber <= criteria.ReceiptNumberRangeEnd)
            End If
            ' Include and exclude lists can both be set; an account must then be in the first and
            ' absent from the second.
            If criteria.RevenueAccountFilters.Any Then
                selectQuery = selectQuery.Where(Function(item) criteria.RevenueAccountFilters.Contains(item.AccountID))
            End If
            If criteria.RevenueAccountsToExclude.Any Then
                selectQuery = selectQuery.Where(Function(item) Not criteria.RevenueAccountsToExclude.Contains(item.AccountID))
            End If
            If criteria.UserIdFilter.HasValue Then
                selectQuery = selectQuery.Where(Function(result) result.UserId.HasValue AndAlso result.UserId = criteria.UserIdFilter.Value)
            End If
            Dim query = (From result In selectQuery
                         Select New Common.POCO.AccountTransactionSummaryItem With
                                                                                    {
                                                                                    .AccountID = CType(result.AccountID, Integer),
                                                                                    .AccountName = result.AccountName,
                                                                                    .AccountNumber = result.AccountNumber,
                                                                                    .Amount = result.Amount,
                                                                                    .ReceiptID = result.ReceiptID,
                                                                                    .ReceiptType = result.ReceiptType,
                                                                                    .SortOrder = result.SortOrder
                                                                                    })
            ' Sorting by account is what lets the loop below treat each run of equal AccountID
            ' values as one account.
            Dim items = query.OrderBy(Function(i) i.AccountID).ToList
            Dim newList = New List(Of Common.POCO.AccountTransactionSummaryItem)
            ' The blank starting item has AccountID 0, which the loop treats as having no previous
            ' account.
            Dim previousItem = New Common.POCO.AccountTransactionSummaryItem
            ' Receipt types are matched against this enum name case-insensitively.
            Dim receiptType = ReceiptTypes.Arrear.ToString
            Dim hasAdjustment As Boolean = False
            Dim adjustmentAmount As Decimal
            For Each entry In items
                ' A change of account closes the previous group: it is kept with its summed amount
                ' only if none of its entries had a non-Arrear receipt, then the flag and total
                ' reset. For example, account 5 with Arrear entries 10 and 15 is kept as 25, while
                ' account 7 with Arrear 10 and one other receipt of 4 is skipped.
                If Not entry.AccountID = previousItem.AccountID Then
                    'compare to see if it is different from the previous item and the previous item is not the first item
                    If Not previousItem.AccountID = Nothing Then
                        If Not hasAdjustment Then
                            ' The kept item is the group's last row, reused with its Amount
                            ' replaced by the group total.
                            previousItem.Amount = adjustmentAmount
                            newList.Add(previousItem)
                        End If
                        hasAdjustment = False
                        adjustmentAmount = 0
                    End If
                End If
                If Not entry.ReceiptType.Equals(receiptType, StringComparison.OrdinalIgnoreCase) Then
                    hasAdjustment = True
                End If

                ' The total covers every entry of the account, so adding continues even after the
                ' flag is set.
                adjustmentAmount += entry.Amount
                previousItem = entry
            Next
            'for the case where the last account is an adjustment only we don't want to add it because there is nothing owing
            If Not hasAdjustment AndAlso
                Not newList.Contains(previousItem) AndAlso
                Not previousItem.AccountID = Nothing AndAlso
                Not adjustmentAmount = Nothing Then
                ' The final group is never closed inside the loop, so it is handled here; unlike
                ' earlier groups, it is also skipped when its total is zero.
                previousItem.Amount = adjustmentAmount
                newList.Add(previousItem)
            End If
            ' Only name, number and total reach the report, re-sorted by account name rather than
            ' by ID.
            Return newList.[Select](Of Common.Reports.POCO.RevenueAccountAdjustmentReportItem)(Function(entry) New _
                    Common.Reports.POCO.RevenueAccountAdjustmentReportItem With {
                        .AccountName = entry.AccountName,
                        .AccountNumber = entry.AccountNumber,
                        .AdjustmentTotal = entry.Amount}).OrderBy(Function(item) item.AccountName).ToList
        End Using
    End Function
End Class
End Namespace
