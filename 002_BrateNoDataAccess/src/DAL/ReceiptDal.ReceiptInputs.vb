Imports BrateNo.Common.Constants
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports System.Data.Entity
Imports MoreLinq.Extensions

Namespace DAL

Partial Public Class ReceiptDal


#Region "ReceiptInput"

    ''' <summary>
    ''' Save ReceiptInput in Database using the passed context to avoid deadlock
    ''' newly created context was causing.
    ''' </summary>
    ''' <param name="receiptInput">Transaction object with details</param>
    Private Sub _AddReceiptInput(receiptInput As ReceiptInputEntity, ByVal dbContext As BrateNoDataContext)
        dbContext.ReceiptInputEntities.Add(receiptInput)
        ' Also saves any other pending changes on the shared context.
        dbContext.SaveChanges()
    End Sub

    Public Function GetReceiptInputsForDocument(documentId As Integer) As List(Of ReceiptInputEntity)

        Using db = New BrateNoDataContext(_connectionString)

            ' ToList runs the query before the context is disposed; no match gives an empty list.
            GetReceiptInputsForDocument = _
            (From ri In db.ReceiptInputEntities
             Join recItem In db.ReceiptItemEntities On ri.ReceiptItemID Equals CType(recItem.ReceiptItemId, Integer?)
             Where recItem.DocumentId.HasValue AndAlso recItem.DocumentId.Value = documentId
             Select ri).ToList
        End Using

    End Function


#End Region


End Class

End Namespace
