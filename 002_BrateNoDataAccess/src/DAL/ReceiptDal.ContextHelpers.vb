' Private helpers for ReceiptDal that each take a caller-supplied BrateNoDataContext and make one
' add, update, void, delete or upsert on receipt data. Each helper calls SaveChanges itself, so
' every call commits right away, along with anything else pending in that context. Lookups use
' SingleOrDefault: a missing row makes the update, void and delete helpers do nothing, and more
' than one match throws. Receipt inputs are found by joining through receipt items, so
' _DeleteReceiptInputs has to run before that receipt's items are removed.
Imports System.Data.Entity
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports MoreLinq

Namespace DAL
    Partial Public Class ReceiptDal
#Region "Private Methods"

#Region "Add"

        Private Sub _AddReceiptItem(receiptItem As ReceiptItemEntity, dbContext As BrateNoDataContext)
            ' Add only marks the item for insert; the following SaveChanges writes it.
            dbContext.ReceiptItemEntities.Add(receiptItem)
            dbContext.SaveChanges()
        End Sub

#End Region


#Region "Update"

        Private Sub _UpdateReceiptMemo(receiptId As Integer,
                                       memo As String,
                                       dbContext As BrateNoDataContext)
            ' Returns Nothing when no receipt has this id, in which case the memo is silently not
            ' written.
            Dim receipt = (From r In dbContext.ReceiptEntities
                           Where r.ReceiptId = receiptId
                           Select r).SingleOrDefault

            If receipt IsNot Nothing Then
                receipt.Memo = memo
                dbContext.SaveChanges()
            End If
        End Sub

        ''' <summary>
        ''' Removes only items of this receipt whose DocumentId equals the given id; items with no
        ''' DocumentId never match. The receipt row itself is left alone.
        ''' </summary>
        Private Sub _DeleteReceiptWithNoChildren(receiptId As Integer, documentId As Integer, dbContext As BrateNoDataContext)
            Dim items = (From r In dbContext.ReceiptItemEntities
                         Where r.ReceiptId = receiptId And
                         (r.DocumentId.HasValue AndAlso r.DocumentId.Value = documentId)
                         Select r).ToList

            ' Skips the database round trip when nothing matched.
            If items.Any Then
                dbContext.ReceiptItemEntities.RemoveRange(items)
                dbContext.SaveChanges()
            End If


        End Sub
        Private Sub _VoidReceipt(receiptId As Integer, voidReason As String, dbContext As BrateNoDataContext)
            Dim receipt = (From r In dbContext.ReceiptEntities
                           Where r.ReceiptId = receiptId
                           Select r).SingleOrDefault
            If receipt IsNot Nothing Then
                ' Appends the reason on a new line; memo "Paid" with reason "Duplicate" becomes
                ' "Paid", newline, "Duplicate". A Nothing memo interpolates as empty, so the
                ' result starts with the newline.
                receipt.Memo = $"{receipt.Memo}{Environment.NewLine}{voidReason}"
                receipt.Void = True
                dbContext.SaveChanges()
            End If
        End Sub

        Private Sub _UpdateReceipt(receipt As ReceiptEntity, dbContext As BrateNoDataContext)
            ' Attach plus Modified marks every column changed, so the whole detached entity
            ' overwrites the stored row. Attach fails if the context already tracks another
            ' instance with the same key.
            dbContext.ReceiptEntities.Attach(receipt)
            dbContext.Entry(Of ReceiptEntity)(receipt).State = EntityState.Modified
            dbContext.SaveChanges()
        End Sub

        Private Sub _UpdateReceiptItem(receiptItem As ReceiptItemEntity, dbContext As BrateNoDataContext)
            ' Same full-row overwrite as _UpdateReceipt, for a single item.
            dbContext.ReceiptItemEntities.Attach(receiptItem)
            dbContext.Entry(Of ReceiptItemEntity)(receiptItem).State = EntityState.Modified
            dbContext.SaveChanges()
        End Sub
#End Region

#Region "Delete"

        Private Sub _DeleteReceiptInputs(receiptId As Integer, dbContext As BrateNoDataContext)
            ' Reaches inputs through the items of this receipt. MoreLinq's DistinctBy works on the
            ' loaded results and keeps one input per ReceiptInputID.
            Dim dist = (From ri In dbContext.ReceiptInputEntities
                        Join r In dbContext.ReceiptItemEntities On ri.ReceiptItemID Equals r.ReceiptItemId
                        Where r.ReceiptId.HasValue AndAlso r.ReceiptId.Value = receiptId
                        Select ri) _
                        .DistinctBy(Function(r) r.ReceiptInputID) _
                        .ToList

            If dist.Any Then
                dbContext.ReceiptInputEntities.RemoveRange(dist)
                dbContext.SaveChanges()
            End If
        End Sub

        Private Sub _DeleteReceiptItems(idToDelete As Integer, dbContext As BrateNoDataContext)
            ' Deletes a single item by its own id; an unknown id is ignored.
            Dim item = (From ri In dbContext.ReceiptItemEntities
                        Where ri.ReceiptItemId = idToDelete
                        Select ri).SingleOrDefault

            If item IsNot Nothing Then
                dbContext.ReceiptItemEntities.Remove(item)
                dbContext.SaveChanges()
            End If
        End Sub
#End Region

#Region "Upsert"
        ''' <summary>
        ''' For each non-deleted fee input belonging to entryId, finds its custom field and writes
        ''' the value into that document's custom field row, creating the row when there is none.
        ''' </summary>
        Private Sub _SaveCustomFieldInputs(entryId As Integer, documentId As Integer, receiptFeeInputs As List(Of ReceiptFeeInput), dbContext As BrateNoDataContext)

            For Each feeInput In receiptFeeInputs
                If feeInput.WasDeleted = False Then

                    If feeInput.EntryId = entryId Then
                        Dim feeValue = feeInput.Value

                        ' Projects the nullable CustomFieldID, so an unknown FeeInputID yields
                        ' Nothing.
                        Dim customFieldId = (From fi In dbContext.FeeInputEntities
                                             Where fi.FeeInputID = feeInput.FeeInputID
                                             Select cfId = fi.CustomFieldID).SingleOrDefault()

                        ' Fee inputs with no custom field, or a field id of zero or less, are
                        ' skipped.
                        If customFieldId.HasValue AndAlso customFieldId.Value > 0 Then

                            Dim custField = (From cf In dbContext.CustomFieldValueEntities
                                             Where cf.FieldId.HasValue AndAlso cf.FieldId.Value = customFieldId.Value AndAlso
                                             cf.DocumentId.HasValue AndAlso cf.DocumentId.Value = documentId
                                             Select cf).SingleOrDefault

                            ' An existing row is updated. The ElseIf creates a missing one. A
                            ' found row with FieldValueId of zero or less matches neither branch
                            ' and stays unchanged.
                            If custField IsNot Nothing AndAlso custField.FieldValueId > 0 Then
                                custField.FieldValue = feeValue

                                dbContext.SaveChanges()
                            ElseIf custField Is Nothing Then
                                custField = New CustomFieldValueEntity
                                custField.FieldId = customFieldId
                                custField.DocumentId = documentId
                                custField.FieldValue = feeValue

                                dbContext.CustomFieldValueEntities.Add(custField)

                                dbContext.SaveChanges()
                            End If
                        End If
                    End If
                End If
            Next
        End Sub
#End Region

        Private Function _GetReceiptItem(receiptItemId As Integer, dbContext As BrateNoDataContext) As ReceiptItemEntity
            ' Returns the tracked item, or Nothing if the id is unknown.
            Return (From r In dbContext.ReceiptItemEntities
                    Where r.ReceiptItemId = receiptItemId).SingleOrDefault()
        End Function
#End Region
    End Class
End Namespace
