Imports System.Data.Entity
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.Data

Namespace DAL
    ''' <summary>
    ''' The return-to address of a receipt item (ReceiptItemReturnTo, one row per item). Every
    ''' method works in the caller's context when one is given (the receipt save runs in one), and
    ''' otherwise opens its own.
    ''' </summary>
    Public Class ReceiptItemReturnToDal
        ''' <summary>
        ''' Used only by calls that pass no outside context: each such call opens a context with
        ''' this string and disposes it before returning.
        ''' </summary>
        Private ReadOnly _connectionString As String

        ''' <summary>
        ''' Takes the connection string from the PrimaryConnectionString application setting.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New()
            _connectionString = My.Settings.PrimaryConnectionString
        End Sub

        ''' <summary>
        ''' Uses the given connection string instead of the application setting.
        ''' </summary>
        <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
        Public Sub New(connectionString As String)
            _connectionString = connectionString
        End Sub

        ''' <summary>
        ''' Adds the row and returns its new id (also set on the entity).
        ''' </summary>
        Public Function AddReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity, Optional outsideContext As BrateNoDataContext = Nothing) As Integer
            ' Without an outside context, the add commits in its own short-lived context. With
            ' one, the caller keeps ownership of the context. The SaveChanges inside then also
            ' commits every other change pending in that context.
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    Return _AddReceiptItemReturnTo(returnEntity, context)
                End Using
            End If
            Return _AddReceiptItemReturnTo(returnEntity, outsideContext)
        End Function

        ''' <summary>
        ''' Returns Nothing when the item has no return-to row. Without an outside context, the
        ''' entity comes back from a context that is already disposed, so it is no longer tracked.
        ''' </summary>
        Public Function GetByReceiptItemId(receiptItemId As Integer, Optional outsideContext As BrateNoDataContext = Nothing) As ReceiptItemReturnToEntity
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    Return _GetByReceiptItemId(receiptItemId, context)
                End Using
            End If
            Return _GetByReceiptItemId(receiptItemId, outsideContext)
        End Function

        ''' <summary>
        ''' An entity read without a context arrives detached and is attached as modified. One
        ''' loaded through the same outside context is already tracked and keeps its state.
        ''' </summary>
        Public Sub UpdateReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    _UpdateReceiptItemReturnTo(returnEntity, context)
                End Using
            Else
                _UpdateReceiptItemReturnTo(returnEntity, outsideContext)
            End If
        End Sub

        ''' <summary>
        ''' Removes the return-to row of the receipt item; an item without one changes nothing.
        ''' </summary>
        Public Sub DeleteReceiptItemReturnTo(receiptItemId As Integer, Optional outsideContext As BrateNoDataContext = Nothing)
            If outsideContext Is Nothing Then
                Using context = New BrateNoDataContext(_connectionString)
                    _DeleteReceiptItemReturnTo(receiptItemId, context)
                End Using
            Else
                _DeleteReceiptItemReturnTo(receiptItemId, outsideContext)
            End If
        End Sub

#Region "Private Methods"

        ''' <summary>
        ''' The id is read only after SaveChanges, because that is when the generated key is written
        ''' back onto the entity.
        ''' </summary>
        Private Function _AddReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity, dbContext As BrateNoDataContext) As Integer
            dbContext.ReceiptItemReturnToEntities.Add(returnEntity)
            dbContext.SaveChanges()
            Return returnEntity.ReceiptItemReturnToID
        End Function

        Private Function _GetByReceiptItemId(receiptItemId As Integer, dbContext As BrateNoDataContext) As ReceiptItemReturnToEntity
            ' The query has no ordering. If several rows carry the same item id, FirstOrDefault
            ' returns whichever one the database yields first.
            Return (From r In dbContext.ReceiptItemReturnToEntities
                    Where r.ReceiptItemID = receiptItemId
                    Select r).FirstOrDefault
        End Function

        Private Sub _UpdateReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity, dbContext As BrateNoDataContext)
            ' For a detached entity, marking the whole entry Modified makes SaveChanges write
            ' every mapped column. A tracked entity keeps its own state, so only the properties
            ' changed since loading are written.
            Dim entry = dbContext.Entry(returnEntity)
            If entry.State = EntityState.Detached Then
                dbContext.ReceiptItemReturnToEntities.Attach(returnEntity)
                entry.State = EntityState.Modified
            End If
            dbContext.SaveChanges()
        End Sub

        Private Sub _DeleteReceiptItemReturnTo(receiptItemId As Integer, dbContext As BrateNoDataContext)
            ' All rows of the item are loaded, and RemoveRange marks each one for deletion, so
            ' duplicates are removed together.
            Dim items = (From r In dbContext.ReceiptItemReturnToEntities
                         Where r.ReceiptItemID = receiptItemId
                         Select r).ToList
            ' Saving only when rows were found means that a call for an item with no row never
            ' commits the other pending changes of an outside context.
            If items.Any Then
                dbContext.ReceiptItemReturnToEntities.RemoveRange(items)
                dbContext.SaveChanges()
            End If
        End Sub

#End Region

    End Class
End Namespace
