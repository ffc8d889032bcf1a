' Holds fee, received and change amounts for one payment.
Namespace AlbeTec.POCO
    Public Class PaymentSummary
        Public Property Fees As Decimal
        Public Property Received As Decimal
        Public Property Change As Decimal
    End Class
End Namespace
