' Holds three decimal amounts for a payment: fees, amount received and change.
Namespace BrateNo.Common.POCO
Public Class PaymentSummary
    Public Property Fees As Decimal
    Public Property Received As Decimal
    Public Property Change As Decimal
End Class
End Namespace
