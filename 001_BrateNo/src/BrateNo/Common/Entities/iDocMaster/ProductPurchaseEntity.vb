' Plain data class for one purchase under a subscription, with its price, payment, reversal and
' card details.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class ProductPurchaseEntity
    Public Property Id As Integer
    Public Property SubscriptionId As Integer
    Public Property SubscriptionProductId As Integer?
    Public Property PurchasingUserId As Integer
    ''' <summary>
    ''' PurchasedOn always holds a date, while PaidOn and ReversalDate are nullable and may stay
    ''' Nothing.
    ''' </summary>
    Public Property PurchasedOn As Date
    Public Property PaidOn As Date?
    Public Property Price As Decimal?
    Public Property ItemId As Integer?
    Public Property ItemType As Integer?
    Public Property ReversalDate As Date?
    Public Property BatchNumber As String
    Public Property CardLast4 As String
    Public Property HistoricalIndex As Boolean
    Public Property IsPrintChargePerDocument As Boolean
End Class
End Namespace
