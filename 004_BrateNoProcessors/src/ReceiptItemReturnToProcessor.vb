Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL

''' <summary>
''' Handles business logic for return-to destinations on receipt items.
''' </summary>
Public Class ReceiptItemReturnToProcessor

    ''' <summary>
    ''' This DAL is built eagerly in the constructor, not lazily as in the other processors.
    ''' </summary>
    Private ReadOnly _receiptItemReturnToDal As ReceiptItemReturnToDal

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _receiptItemReturnToDal = New ReceiptItemReturnToDal
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        ' The connection string is passed on as given. Unlike the other processors, a blank
        ' string does not fall back to the parameterless DAL.
        _receiptItemReturnToDal = New ReceiptItemReturnToDal(connectionString)
    End Sub

    ''' <summary>
    ''' Adds a new return-to destination for a receipt item.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function AddReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity) As Integer
        Return _receiptItemReturnToDal.AddReceiptItemReturnTo(returnEntity, Nothing)
    End Function

    ''' <summary>
    ''' Gets the return-to destination for a receipt item.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetByReceiptItemId(receiptItemId As Integer) As ReceiptItemReturnToEntity
        Return _receiptItemReturnToDal.GetByReceiptItemId(receiptItemId, Nothing)
    End Function

    ''' <summary>
    ''' Updates the return-to destination for a receipt item.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub UpdateReceiptItemReturnTo(returnEntity As ReceiptItemReturnToEntity)
        _receiptItemReturnToDal.UpdateReceiptItemReturnTo(returnEntity, Nothing)
    End Sub

    ''' <summary>
    ''' Deletes the return-to destination for a receipt item.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub DeleteReceiptItemReturnTo(receiptItemId As Integer)
        _receiptItemReturnToDal.DeleteReceiptItemReturnTo(receiptItemId, Nothing)
    End Sub

End Class
