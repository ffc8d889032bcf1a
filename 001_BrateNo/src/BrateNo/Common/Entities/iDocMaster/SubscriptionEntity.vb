' Plain data holder for one purchased subscription. It ties an account and county to an optional
' definition, and records local and UTC dates, price, renewal flags and remaining view and print
' counts.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities.iDocMaster
   Public Class SubscriptionEntity

      Public Property Id As Integer
      Public Property AccountId As Integer
      Public Property CountyId As Integer
      Public Property SubscriptionDefinitionId As Integer?
      ''' <summary>
      ''' Purchase, start and expiry dates are each stored twice, as a local Date and a UTC Date,
      ''' and nothing here keeps the pairs consistent.
      ''' </summary>
      Public Property PurchasedOn As Date?
      Public Property StartsOn As Date?
      Public Property ExpiresOn As Date?
      Public Property PaidOn As Date?
      Public Property PurchasedOnUTC As Date?
      Public Property StartsOnUTC As Date?
      Public Property ExpiresOnUTC As Date?
      Public Property Price As Decimal?
      Public Property AutoRenew As Boolean
      Public Property RemainingViews As Integer
      Public Property RemainingPrints As Integer
      Public Property AllowPreview As Boolean?
      Public Property RenewalReminderSent As Boolean?
      Public Property RenewalComplete As Boolean?
      Public Property ReversalDate As Date?
      Public Property AllowPrintFromPreview As Boolean?
      Public Property BatchNumber As String
      Public Property CardLast4 As String

   End Class
End Namespace
