Namespace BrateNo.Common.POCO
''' <summary>
''' One fee charged on a document: the fee item's name and the amount, and whether the fee is
''' private.
''' </summary>
Public Class DocumentFee
    Public Property FeeItemName As String
    Public Property Amount As Decimal
    Public Property IsPrivate As Boolean
End Class
End Namespace
