' Reads and changes transaction rows through BrateNoDataContext to work out payment totals, void
' rows, and build per-receipt balances. Each public method that takes an outside context either
' opens its own context from the stored connection string and disposes it, or hands the caller's
' context to a private helper so the work joins the caller's unit of work. The read helpers keep
' only rows whose Void is null or false, pull them into memory, then group and sum them there.
' Each write saves as soon as it changes a row.
Imports System.Data.Entity
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
    Public Class TransactionDal

        ''' <summary>
        ''' Used only when a method opens its own context; when a caller passes an outside context,
        ''' that context's own connection is used instead.
        ''' </summary>
        Private ReadOnly _connectionString As String

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ShortCircuitedLogic)>
        Public Sub New()
            ' The parameterless constructor takes the connection string from application settings.
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.ShortCircuitedLogic)>
        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Sums the positive, non-voided amounts for the document. When the caller may not see
        ''' private fees, it then takes off the private, non-voided "charge" rows. Example: payments
        ''' of 100 and 50 with a private charge of -20 give 150 - 20 = 130.
        ''' </summary>
        Public Function GetAmountPaid(ByVal documentId As Long, ByVal canAccessPrivateFees As Boolean) As Decimal

            Dim transactionEntities As IQueryable(Of TransactionEntity) = Nothing
            Dim amountPaid As Decimal = 0
            Using dbContext As New BrateNoDataContext(_connectionString)
                transactionEntities = From te In dbContext.TransactionEntities
                                      Where _
                                        (te.DocumentId IsNot Nothing) AndAlso _
                                        (te.DocumentId.Value = documentId) AndAlso _
                                        (te.Amount IsNot Nothing) AndAlso _
                                                (te.Amount.Value > 0) AndAlso
                                                ((te.Void IsNot Nothing AndAlso Not te.Void.Value) OrElse te.Void Is Nothing)
                                      Select te
                ' The Any check keeps amountPaid at 0 for a document with no matching rows.
                ' Without it, Sum over an empty set would run as a SQL SUM that returns NULL for a
                ' non-nullable Decimal.
                If transactionEntities.Any() Then
                    amountPaid = transactionEntities.Sum(Function(t) t.Amount.Value)
                End If

                ' The subtraction is skipped when nothing was paid, so a document with only
                ' charges still reports 0.
                If Not canAccessPrivateFees AndAlso amountPaid > 0 Then ' subtract any private charge
                    Dim amountCharged As Decimal = 0
                    ' Unlike the first query, this one does not require Amount > 0, so charges
                    ' stored with either sign are picked up.
                    transactionEntities = From te In dbContext.TransactionEntities
                                          Where _
                                       (te.DocumentId IsNot Nothing) AndAlso _
                                       (te.DocumentId.Value = documentId) AndAlso _
                                       (te.Amount IsNot Nothing) AndAlso _
                                               (te.PaymentType = "charge") AndAlso
                                               ((te.Void IsNot Nothing AndAlso Not te.Void.Value) OrElse te.Void Is Nothing) AndAlso
                                               te.Private
                                          Select te
                    If transactionEntities.Any() Then
                        amountCharged = transactionEntities.Sum(Function(t) t.Amount.Value)
                    End If
                    ' Math.Abs makes a charge stored as -20 or as 20 both reduce the total by 20.
                    amountPaid -= Math.Abs(amountCharged)
                End If
            End Using

            Return amountPaid

        End Function

        ''' <summary>
        ''' Returning inside the Using is fine because the helper has already built its list with
        ''' ToList before the context is disposed.
        ''' </summary>
        Public Function GetDebitPayoffItems(ByVal receiptId As Integer, ByVal outsideContext As BrateNoDataContext) As List(Of ReceiptDebitPayoff)
            If outsideContext Is Nothing Then
                Using dbContext As New BrateNoDataContext(_connectionString)
                    Return _GetDebitPayoffItems(receiptId, dbContext)
                End Using
            Else
                Return _GetDebitPayoffItems(receiptId, outsideContext)
            End If
        End Function

        Public Function GetPOAReceiptItems(ByVal customerId As Integer, ByVal includeVoidedTransactions As Boolean, ByVal outsideContext As BrateNoDataContext) As List(Of ReceiptPOABalance)
            If outsideContext Is Nothing Then
                Using dbContext As New BrateNoDataContext(_connectionString)
                    Return _GetPOAReceiptItems(customerId, includeVoidedTransactions, dbContext)
                End Using
            Else
                Return _GetPOAReceiptItems(customerId, includeVoidedTransactions, outsideContext)
            End If
        End Function

        ''' <summary>
        ''' The helper calls SaveChanges on whichever context it gets. With an outside context, any
        ''' other changes the caller has pending are saved at the same time.
        ''' </summary>
        Public Sub AddTransaction(ByVal transactionEntity As TransactionEntity, Optional ByVal outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using dbContext As New BrateNoDataContext(_connectionString)
                    _AddTransaction(dbContext, transactionEntity)
                End Using
            Else
                _AddTransaction(outsideContext, transactionEntity)
            End If
        End Sub

        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Boilerplate)>
        Public Sub VoidTransaction(ByVal transactionId As Integer)
            Using dbContext As New BrateNoDataContext(_connectionString)
                Dim transactions = From transactionEntity In dbContext.TransactionEntities
                    Where transactionEntity.TransactionId = transactionId
                    Select transactionEntity
                Dim transaction As TransactionEntity = transactions.SingleOrDefault
                If transaction IsNot Nothing Then
                    transaction.Void = True
                    dbContext.SaveChanges()
                End If
            End Using
        End Sub

        ''' <summary>
        ''' The voidReceipt value is copied onto the ReceiptVoid of every transaction that is
        ''' voided.
        ''' </summary>
        Public Sub VoidTransactionByReceiptId(ByVal receiptId As Integer, ByVal voidReceipt As Boolean, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using dbContext As New BrateNoDataContext(_connectionString)
                    _VoidTransactionByReceiptId(receiptId, voidReceipt, dbContext)
                End Using
            Else
                _VoidTransactionByReceiptId(receiptId, voidReceipt, outsideContext)
            End If
        End Sub

        Private Sub _AddTransaction(ByVal dbContext As BrateNoDataContext, transactionEntity As TransactionEntity)
            dbContext.TransactionEntities.Add(transactionEntity)
            dbContext.SaveChanges()
        End Sub

        Private Sub _VoidTransactionByReceiptId(ByVal receiptId As Integer, ByVal voidReceipt As Boolean, ByVal dbContext As BrateNoDataContext)

            ' Only rows not yet voided are picked. A second call therefore leaves the ReceiptVoid
            ' already written on earlier-voided rows unchanged.
            Dim qry As IQueryable(Of TransactionEntity) =
                From r In dbContext.TransactionEntities
                Where (r.ReceiptId = receiptId) And (Not r.Void.HasValue OrElse (r.Void.HasValue AndAlso Not r.Void.Value))
                Select r

            Dim trxEntities As List(Of TransactionEntity) = qry.ToList()

            For Each entity As TransactionEntity In trxEntities
                entity.Void = True
                entity.ReceiptVoid = voidReceipt
                ' Each row is saved on its own. If a save fails partway through the loop, the rows
                ' saved before it stay voided.
                dbContext.SaveChanges()
            Next

        End Sub

        ''' <summary>
        ''' The join to receipts lets rows be filtered by the receipt's customer. Rows of type "poa"
        ''' add their amount, and every other type subtracts it. Rows are grouped by POAReceiptId
        ''' and only positive balances are returned. Example: a poa of 100 with an application of 30
        ''' gives 70 and is returned; if 100 was applied, the balance is 0 and the row is dropped.
        ''' </summary>
        Private Function _GetPOAReceiptItems(ByVal customerId As Integer, ByVal includeVoidedTransactions As Boolean, ByVal dbContext As BrateNoDataContext) As List(Of ReceiptPOABalance)
            'get payoff all receipt items with positive amount
            Dim qry =
                 From t In dbContext.TransactionEntities
                 Join r In dbContext.ReceiptEntities On t.ReceiptId Equals r.ReceiptId
                 Where ((t.ReceiptId IsNot Nothing) AndAlso (r.CustomerId IsNot Nothing) AndAlso (t.POAReceiptId IsNot Nothing) AndAlso (r.CustomerId.Value = customerId) AndAlso (t.POAReceiptId.Value > 0))
                 Select Amount = If(t.TransactionType.Trim.ToLower = "poa", t.Amount.Value, -t.Amount.Value),
                        Void = (t.Void IsNot Nothing AndAlso t.Void.Value),
                        POAReceiptID = t.POAReceiptId,
                        [Type] = t.TransactionType.Trim.ToLower

            ' This filter is added before ToList, so it runs in the database query.
            If Not includeVoidedTransactions Then
                qry = qry.Where(Function(r) Not r.Void)
            End If

            Dim receipts = qry.ToList
            Dim receiptGroup = receipts.GroupBy(Function(line) line.POAReceiptID).ToList
            Dim receiptBalances As IEnumerable(Of ReceiptPOABalance) = receiptGroup.Select(Function(grouping)
                                                                                               Dim item As New ReceiptPOABalance
                                                                                               item.Balance = grouping.Sum(Function(item2) item2.Amount)
                                                                                               ' The key always has a value because the query
                                                                                               ' requires POAReceiptId to be non-null and greater
                                                                                               ' than zero.
                                                                                               item.POAReceiptID = grouping.Key.Value
                                                                                               Return item
                                                                                           End Function)
            Return receiptBalances.Where(Function(r) r.Balance > 0).ToList
        End Function

        ''' <summary>
        ''' Collects the receipt's non-refund, non-voided rows. A null ReceiptItemId or AccountId
        ''' becomes 0, while DocumentId is read through Value with no check. Totals are summed per
        ''' item, document, type and account, and only negative sums are returned. Example: -50 and
        ''' +20 on one key give -30, which is kept; -10 and +10 give 0, which is dropped.
        ''' </summary>
        Private Function _GetDebitPayoffItems(ByVal receiptId As Integer, ByVal dbContext As BrateNoDataContext) As List(Of ReceiptDebitPayoff)

            Dim qry As IQueryable(Of ReceiptDebitPayoff) =
                From t In dbContext.TransactionEntities
                Where (t.ReceiptId IsNot Nothing) AndAlso (t.ReceiptId.Value = receiptId) AndAlso (t.TransactionType.Trim.ToLower <> "refund") AndAlso
                   (Not t.Void.HasValue OrElse (t.Void.HasValue AndAlso Not t.Void.Value))
                Select New ReceiptDebitPayoff With {
                .Total = t.Amount.Value,
                .DocumentID = t.DocumentId.Value,
                .ReceiptItemID = If(t.ReceiptItemId IsNot Nothing, t.ReceiptItemId.Value, 0),
                .TransactionType = t.TransactionType,
                .AccountID = If(t.AccountId IsNot Nothing, t.AccountId.Value, 0)}

            ' The sort happens before grouping. LINQ-to-objects GroupBy keeps the order in which
            ' keys first appear, so the grouped output stays in AccountID order.
            Dim result As List(Of ReceiptDebitPayoff) = qry.OrderBy(Function(r) r.AccountID).ToList

            ' The anonymous type uses Key fields, so grouping compares the four values and not
            ' object references.
            Dim entries As IEnumerable(Of ReceiptDebitPayoff) = result.GroupBy(Function(payoff As ReceiptDebitPayoff) New With {
                Key .ReceiptItemId = payoff.ReceiptItemID,
                Key .DocumentId = payoff.DocumentID,
                Key .TransactionType = payoff.TransactionType,
                Key .AccountId = payoff.AccountID
            }).Select(Function(grouping) New ReceiptDebitPayoff With {
                .Total = grouping.Sum(Function(item) item.Total),
                .DocumentID = grouping.Key.DocumentId,
                .ReceiptItemID = grouping.Key.ReceiptItemId,
                .TransactionType = grouping.Key.TransactionType,
                .AccountID = grouping.Key.AccountId
            })

            ' The grouping and summing are deferred until this ToList runs over the in-memory
            ' result list.
            Return entries.Where(Function(r) r.Total < 0).ToList

        End Function

    End Class
End Namespace
