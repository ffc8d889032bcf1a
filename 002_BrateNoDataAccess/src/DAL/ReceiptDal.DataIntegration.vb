Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

Namespace DAL
	Partial Public Class ReceiptDal

		''' <summary>
		''' Saves a receipt with its one item and that item's transactions, all for the document,
		''' in one save.
		''' </summary>
		Public Sub AddReceipt(receipt As ReceiptEntity, receiptItem As ReceiptItemEntity, transactions As List(Of TransactionEntity), documentId As Integer)
			' Every save below runs inside this transaction. If any later SaveChanges throws,
			' Commit is skipped and disposing the transaction rolls back the rows already saved.
			Using db = New BrateNoDataContext(_connectionString)
				Using transaction = db.Database.BeginTransaction()
					db.ReceiptEntities.Add(receipt)
					' The receipt is saved first because its ReceiptId is read next and stamped on
					' the item and on each transaction.
					db.SaveChanges()

					receiptItem.ReceiptId = receipt.ReceiptId
					receiptItem.DocumentId = documentId
					db.ReceiptItemEntities.Add(receiptItem)
					' Saving the item yields the ReceiptItemId that each transaction is linked to
					' in the loop.
					db.SaveChanges()

					For Each receiptTransaction In transactions
						receiptTransaction.ReceiptId = receipt.ReceiptId
						receiptTransaction.ReceiptItemId = receiptItem.ReceiptItemId
						receiptTransaction.DocumentId = documentId
						db.TransactionEntities.Add(receiptTransaction)
					Next
					db.SaveChanges()

					transaction.Commit()
				End Using
			End Using
		End Sub

	End Class
End Namespace
