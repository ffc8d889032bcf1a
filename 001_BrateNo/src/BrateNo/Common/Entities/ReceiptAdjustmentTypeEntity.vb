' Plain record of a receipt adjustment type, with sign and cash flags.
Namespace BrateNo.Common.Entities
Public Class ReceiptAdjustmentTypeEntity
    Public Property ReceiptAdjustmentTypeID As Int32
    Public Property Name As String
    Public Property Description As String
    Public Property IsNegative As Boolean
    Public Property AffectsCash As Boolean
    ''' <summary>
    ''' Both links are Int32? and stay Nothing when no account or payment type is set.
    ''' </summary>
    Public Property RevenueAccountID As Int32?
    Public Property PaymentTypeID As Int32?

End Class
End Namespace
