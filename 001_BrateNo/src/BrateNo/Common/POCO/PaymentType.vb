' Holds one payment type's id, name, reference text and flags; nothing here ties the flags
' together, so ReferenceRequired does not check that Reference has a value.
Namespace BrateNo.Common.POCO
    Public Class PaymentType

        Public Property ChargeDefault As Boolean
        Public Property DefaultRefund As Boolean
        Public Property IsRefundType As Boolean
        Public Property Name As String
        Public Property NegativeRevenue As Boolean
        Public Property NonChargeDefault As Boolean
        Public Property OnAccount As Boolean
        Public Property PaymentTypeID As Integer
        Public Property Reference As String
        Public Property ReferenceRequired As Boolean

    End Class
End Namespace
