' Event log field identifiers numbered implicitly, from CustomerName at 1 to RefundRemoved at 7.
Namespace BrateNo.Common.Enums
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
