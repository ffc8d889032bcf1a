Imports System.Data.Entity
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Models
Imports BrateNo.Common.Objects
Imports BrateNo.Common.Objects.QueryObjects
Imports BrateNo.DataAccess.Core
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Partial Public Class ReceiptDal

#Region "Private Read-Only Variables"

#End Region

#Region "Constructor"

#End Region

#Region "Public Methods"


        ''' <summary>
        ''' Loads the matching rows, marks each one removed and deletes them all with one
        ''' SaveChanges. No transaction is opened, and when nothing matches the save has nothing to
        ''' send.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestMethodDoesNotProvideValueToCoverageThreshold)>
        Public Sub DeleteExistingPoaTransactions(ByVal poaId As Integer)
            Using context = New BrateNoDataContext(_connectionString)


                ' Only transactions whose ReceiptId and POAReceiptId both equal poaId are removed.
                Dim oldTransactions =
                        context.TransactionEntities.Where(
                            Function(transactions) transactions.ReceiptId = poaId AndAlso
                                                   transactions.POAReceiptId = poaId).ToList()

                ' Remove acts on tracked entities, which is why the rows are loaded with ToList
                ' first.
                For Each transaction As TransactionEntity In oldTransactions
                    context.TransactionEntities.Remove(transaction)
                Next

                ' All removals are sent in this one call, so if it throws none of them reach the
                ' database.
                context.SaveChanges()
            End Using

        End Sub

        ''' <summary>
        ''' Chooses a context and passes both IDs to _DeleteReceiptWithNoChildren; a context made
        ''' here is disposed as soon as that call returns.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestMethodDoesNotProvideValueToCoverageThreshold)>
        Public Sub DeleteReceiptItemWIthNoChildren(ByVal receiptId As Integer, ByVal documentId As Integer, Optional ByVal outsideContext As BrateNoDataContext = Nothing)
            ' A supplied context is neither created nor disposed here; its lifetime stays with the
            ' caller.
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    _DeleteReceiptWithNoChildren(receiptId, documentId, context)
                End Using
            Else
                _DeleteReceiptWithNoChildren(receiptId, documentId, outsideContext)
            End If

        End Sub

        ''' <summary>
        ''' Reads, optional renumbering and deletions share one database transaction. Any exception
        ''' is caught and rolled back, and the method then returns False rather than throwing, so a
        ''' caller only learns of a failure from the result; True means the commit ran.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestMethodDoesNotProvideValueToCoverageThreshold)>
        Public Function DeleteReceipt(ByVal receiptId As Integer, ByVal reverseAutoNumber As Boolean) As Boolean
            Dim result = True
            Using context = New BrateNoDataContext(_connectionString)
                Using transaction = context.Database.BeginTransaction
                    Try

                        ' When no receipt has this ID, receipt is Nothing and the Remove call
                        ' below fails, which the Catch turns into a rollback and a False result.
                        Dim receipt = _
                              context.ReceiptEntities _
                             .FirstOrDefault(Function(receiptEntity) receiptEntity.ReceiptId = receiptId)

                        ' Inputs are gathered for the receipt's items.
                        Dim receiptItems = _
                              context.ReceiptItemEntities.Where(Function(receiptItemEntity) receiptItemEntity.ReceiptId = receiptId).ToList

                        ' Transactions are matched on ReceiptId alone, so voided ones are deleted
                        ' along with active ones.
                        Dim transactions = _
                              context.TransactionEntities.Where(Function(transactionEntity) transactionEntity.ReceiptId = receiptId).ToList

                        ' Documents are read only to find their departments; they are not removed
                        ' here.
                        Dim documents = _
                               context.DocumentEntities.Where(Function(documentEntity) documentEntity.ReceiptId = receiptId).ToList

                        ' Inputs are tied to items rather than to the receipt, so they are
                        ' gathered item by item; a receipt with no items contributes no inputs.
                        Dim receiptInputs As New List(Of ReceiptInputEntity)
                        For Each receiptItem In receiptItems
                            ' This runs one query per item.
                            receiptInputs.AddRange((From ri In context.ReceiptInputEntities _
                                                 Where ri.ReceiptItemID = receiptItem.ReceiptItemId).ToList)
                        Next

                        ' Each document steps its department back by one, so two documents in the
                        ' same department lower its number by two.
                        If reverseAutoNumber Then
                            For Each forDoc In documents
                                Dim departmentId = forDoc.DepartmentId
                                ' If no department has this ID, department is Nothing and reading
                                ' UseAutoNumber throws, so the whole delete rolls back and returns
                                ' False.
                                Dim department =
                                    context.DepartmentEntities.FirstOrDefault(
                                        Function(departmentEntity) departmentEntity.DepartmentId = departmentId)

                                ' Only auto-numbered departments change; a null UseAutoNumber
                                ' counts as off.
                                If department.UseAutoNumber.GetValueOrDefault() Then
                                    ' A null NextAvailableNumber is read as 0 and becomes -1; a
                                    ' value of 42 becomes 41.
                                    department.NextAvailableNumber =
                                        department.NextAvailableNumber.GetValueOrDefault() - 1
                                End If
                                ' This save runs inside the open transaction, so a later failure
                                ' rolls the decrement back with the deletions.
                                context.SaveChanges()
                            Next
                        End If

                        ' Inputs, items, transactions and the receipt are only marked here; the
                        ' single SaveChanges below sends them all together.
                        context.ReceiptInputEntities.RemoveRange(receiptInputs)

                        context.ReceiptItemEntities.RemoveRange(receiptItems)

                        context.TransactionEntities.RemoveRange(transactions)

                        context.ReceiptEntities.Remove(receipt)

                        ' A failure in this save is caught like any other, and the rollback also
                        ' undoes the department numbers saved earlier in the loop.
                        context.SaveChanges()

                        ' Commit is reached only when every step above succeeded, leaving result
                        ' True.
                        transaction.Commit()
                    Catch ex As Exception
                        ' The exception itself is dropped here; only the False result reaches the
                        ' caller.
                        transaction.Rollback()

                        result = False
                    End Try
                End Using
            End Using

            Return result
        End Function

        ''' <summary>
        ''' Hands the receipt ID to _DeleteReceiptInputs, either inside the caller's context so the
        ''' delete joins its pending work, or inside a private context disposed when the call
        ''' returns.
        ''' </summary>
        Public Sub DeleteReceiptInputs(ByVal receiptId As Integer, ByVal outsideContext As BrateNoDataContext)
            ' Nothing is accepted here although the parameter is not optional, and a private
            ' context is then used.
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    _DeleteReceiptInputs(receiptId, context)
                End Using
            Else
                _DeleteReceiptInputs(receiptId, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Same context rule as the other deletes: a caller's context is used as is and left open,
        ''' otherwise one is made for _DeleteReceiptItems and disposed afterwards.
        ''' </summary>
        Public Sub DeleteReceiptItem(ByVal receiptItemId As Integer, Optional ByVal outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    _DeleteReceiptItems(receiptItemId, context)
                End Using
            Else
                _DeleteReceiptItems(receiptItemId, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' True when at least one receipt still references this cash drawer, False when none does.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestMethodCannotTestAllSituations)>
        Public Function DoesCashDrawerHaveReceiptsAssociated(ByVal cashDrawerId As Integer) As Boolean
            Dim result As Boolean

            Using context = New BrateNoDataContext(_connectionString)
                Dim receiptIds = (From receiptEntity In context.ReceiptEntities
                                  Where receiptEntity.CashDrawerId = cashDrawerId
                                  Select receiptEntity.ReceiptId)

                ' Any() asks only whether a row exists, so no receipt rows are loaded.
                result = receiptIds.Any()
            End Using

            Return result
        End Function

        ''' <summary>
        ''' True when at least one user is assigned to this cash drawer.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestMethodCannotTestAllSituations)>
        Public Function DoesCashDrawerHaveUsersAssociated(ByVal cashDrawerId As Integer) As Boolean
            Dim result As Boolean

            Using context = New BrateNoDataContext(_connectionString)
                Dim userIds = (From userEntity In context.UserEntities
                               Where userEntity.CashDrawerId = cashDrawerId
                               Select userEntity.UserId)

                ' Any() becomes an existence test in the database, so no user rows are loaded.
                result = userIds.Any()
            End Using

            Return result
        End Function

        ''' <summary>
        ''' True when some payment type other than the excluded one has DefaultRefund set to True; a
        ''' null DefaultRefund counts as unset. For example, if only type 1 is the default refund,
        ''' passing 1 gives False and passing 2 gives True.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TestMethodCannotTestAllSituations)>
        Public Function DoPaymentTypesHaveDefaultRefundTypeSet(ByVal paymentTypeIdToExclude As Integer) As Boolean
            Using context = New BrateNoDataContext(_connectionString)
                Dim listOfPaymentTypes = (From paymentTypeEntity In context.PaymentTypeEntities
                                          Where paymentTypeEntity.PaymentTypeID <> paymentTypeIdToExclude AndAlso
                                                      (paymentTypeEntity.DefaultRefund.HasValue AndAlso paymentTypeEntity.DefaultRefund.Value = True)).
                    ToList()

                ' The matching rows are loaded in full by ToList before Any() checks them, so the
                ' answer is True when one or more other types matched.
                Return listOfPaymentTypes IsNot Nothing AndAlso listOfPaymentTypes.Any()
            End Using
        End Function

#End Region

    End Class
End Namespace
