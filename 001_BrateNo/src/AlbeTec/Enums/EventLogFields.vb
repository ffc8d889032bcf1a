' Names event log fields, mostly receipt and payment related, numbered 1 through 7.
Namespace AlbeTec.Enums

    Public Enum EventLogFields
        CustomerName = 1
        ReceiptDateTime
        ReceiptItemFees
        PaymentAdded
        PaymentRemoved
        RefundAdded
        RefundRemoved
    End Enum

End Namespace
