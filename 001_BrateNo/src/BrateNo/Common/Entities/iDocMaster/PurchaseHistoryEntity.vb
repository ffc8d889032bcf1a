' Plain data record for one purchase, linking county, user, document and image to its price split,
' payment details and flags.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class PurchaseHistoryEntity
    Public Property Id As Integer

    Public Property CountyId As Integer?

    Public Property UserId As Integer?

    Public Property PurchaseType As Integer?

    Public Property Product As String

    Public Property SubscriptionId As Integer?

    Public Property DocId As Integer?

    Public Property DocNumber As String

    Public Property Instrument As String

    Public Property PurchasedOn As Date?

    ''' <summary>
    ''' Price, county share, county revenue and fees are separate nullable decimals, so each can be
    ''' absent; nothing here derives one from another.
    ''' </summary>
    Public Property Price As Decimal?

    Public Property CountySharePercent As Decimal?

    Public Property CountyRevenue As Decimal?

    Public Property Fees As Decimal?

    Public Property IsSubscriber As Boolean?

    Public Property ImageId As Integer?

    Public Property Page As Integer?

    Public Property CreatedDate As Date?

    Public Property BatchNumber As String

    Public Property CardLast4 As String

    ''' <summary>
    ''' This and IsPrintChargePerDocument are the only non-nullable Booleans here, so both read
    ''' False when never set, while IsSubscriber can stay Nothing.
    ''' </summary>
    Public Property HistoricalIndex As Boolean

    Public Property AuthorieNetTransactionId As String

    Public Property Comment As String
    Public Property IsPrintChargePerDocument As Boolean
End Class
End Namespace
