' Deletes receipt setup records by id, and answers two lookups about fee structures and payments
' on account. Every method opens its own BrateNoDataContext from _connectionString inside a Using
' block, so no tracked entities carry over between calls. The single-row deletes find the row with
' SingleOrDefault and do nothing when it is absent. They throw if more than one row matches.
Imports System.Data.Entity
Imports System.Linq.Expressions
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data

Namespace DAL
	Partial Public Class ReceiptDal
		''' <summary>
		''' Every method builds its context from this. Being ReadOnly, it can only be assigned in an
		''' initializer or a constructor of the class.
		''' </summary>
		Private ReadOnly _connectionString As String

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
		Public Sub DeleteCashDrawer(cashDrawerId As Integer)

			Using db = New BrateNoDataContext(_connectionString)

				' SingleOrDefault returns Nothing for an unknown id, which the next check turns
				' into a silent no-op. A duplicate id raises an exception instead.
				Dim cashDrawerEntity = (From theCash In db.CashDrawerEntities
										Where theCash.CashDrawerID = cashDrawerId
										Select theCash).SingleOrDefault
				If cashDrawerEntity IsNot Nothing Then

					db.CashDrawerEntities.Remove(cashDrawerEntity)
					' Remove only marks the entity as deleted. Without SaveChanges, the delete
					' would be lost when the context is disposed.
					db.SaveChanges()

				End If
			End Using

		End Sub

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
		Public Sub DeleteFeeInput(feeInputId As Integer)
			Using db = New BrateNoDataContext(_connectionString)

				Dim feeInputEntity = (From theInputEntity In db.FeeInputEntities
									  Where theInputEntity.FeeInputID = feeInputId
									  Select theInputEntity).SingleOrDefault

				If feeInputEntity IsNot Nothing Then
					db.FeeInputEntities.Remove(feeInputEntity)
					db.SaveChanges()
				End If
			End Using
		End Sub

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
		Public Sub DeleteFeeItem(feeItemId As Integer)
			Using db = New BrateNoDataContext(_connectionString)

				Dim feeItemEntity = (From theFeeItem In db.FeeItemEntities
									 Where theFeeItem.FeeItemID = feeItemId
									 Select theFeeItem).SingleOrDefault

				If feeItemEntity IsNot Nothing Then

					db.FeeItemEntities.Remove(feeItemEntity)
					db.SaveChanges()
				End If

			End Using
		End Sub

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
		Public Sub DeleteFeeItemsForFeeStructure(feeStructureId As Integer)
			Using db = New BrateNoDataContext(_connectionString)

				Dim feeItemEntities = (From theFeeItem In db.FeeItemEntities
									 Where theFeeItem.FeeStructureId = feeStructureId
									 Select theFeeItem)

				' ToList loads the matching items into this context, so RemoveRange can mark them
				' as deleted. If nothing matches, the list is empty and SaveChanges commits
				' nothing.
				Dim feeItemList = feeItemEntities.ToList()

				db.FeeItemEntities.RemoveRange(feeItemList)
				' One SaveChanges sends the deletes for all loaded items together.
				db.SaveChanges()

			End Using
		End Sub

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
		Public Sub DeleteFeeStructure(feeStructureId As Integer)
			Using db = New BrateNoDataContext(_connectionString)

				Dim feeStructureEntity = (From theStructure In db.FeeStructureEntities
									 Where theStructure.FeeStructureID = feeStructureId
									 Select theStructure).SingleOrDefault

				If feeStructureEntity IsNot Nothing Then

					db.FeeStructureEntities.Remove(feeStructureEntity)
					db.SaveChanges()
				End If

			End Using
		End Sub

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
		Public Sub DeletePaymentType(paymentTypeId As Integer)
			Using db = New BrateNoDataContext(_connectionString)

				Dim paymentTypeEntity = (From thePayment In db.PaymentTypeEntities
									  Where thePayment.PaymentTypeID = paymentTypeId
									 Select thePayment).SingleOrDefault

				If paymentTypeEntity IsNot Nothing Then

					db.PaymentTypeEntities.Remove(paymentTypeEntity)
					db.SaveChanges()
				End If

			End Using
		End Sub

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
		Public Sub DeleteReceiptAdjustmentType(receiptAdjustmentTypeID As Integer)
			Using db = New BrateNoDataContext(_connectionString)

				Dim adjustmentTypeEntity = (From theAdjustment In db.ReceiptAdjustmentTypeEntities
									 Where theAdjustment.ReceiptAdjustmentTypeID = receiptAdjustmentTypeID
									 Select theAdjustment).SingleOrDefault

				If adjustmentTypeEntity IsNot Nothing Then

					db.ReceiptAdjustmentTypeEntities.Remove(adjustmentTypeEntity)
					db.SaveChanges()
				End If

			End Using
		End Sub

		Public Function DoesFeeStructureRequirePagesInput(feeStructureId As Integer) As Boolean
			Using db = New BrateNoDataContext(_connectionString)
				' Only the flag is selected. An unknown id yields the default False, so it reads
				' as not requiring pages input.
				Return (From fse In db.FeeStructureEntities
						Where fse.FeeStructureID = feeStructureId Select fse.RequirePagesInput).SingleOrDefault
			End Using
		End Function

		<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Technical_UI)>
		Public Function DoesPoaHaveReceipt(poaId As Integer) As Boolean
			Using db As New BrateNoDataContext(_connectionString)
				' True when some transaction names poaId as its POAReceiptId and its receipt item
				' belongs to a different receipt. For example, with poaId 7, a transaction with
				' POAReceiptId 7 on an item of receipt 12 counts. One whose item sits on receipt 7
				' itself is ignored.
				Return (From transactions In db.TransactionEntities
						Join receiptItems In db.ReceiptItemEntities On
						transactions.ReceiptItemId Equals receiptItems.ReceiptItemId
						Where receiptItems.ReceiptId <> poaId And
								(transactions.POAReceiptId = poaId)).Any
			End Using
		End Function

	End Class
End Namespace
