' Enumerates which receipt fields a change touched and the statuses of an electronic request
' order.
Namespace BrateNo.Common
    Public Enum ReceiptChangeField
        CustomerName = 1
        DateTime = 2
        ItemFees = 3
        PaymentAdded = 4
        PaymentRemoved = 5
        RefundAdded = 6
        RefundRemoved = 7
    End Enum

    Public Enum ERequestOrderStatuses
        ''' <summary>
        ''' Each Description attribute holds display text that can differ from the member name. For
        ''' example, PendingPayment displays as "Needs Payment Submission" and PartiallyFilled
        ''' displays as "Partially Fulfilled".
        ''' </summary>
        <ComponentModel.Description("Received")> Received = 1
        <ComponentModel.Description("All Items Fulfilled")> AllItemsFulfilled = 2
        <ComponentModel.Description("Not Fulfilled")> NotFulfilled = 3
        <ComponentModel.Description("In Progress")> InProgress = 4
        <ComponentModel.Description("Partially Fulfilled")> PartiallyFilled = 5
        <ComponentModel.Description("Needs Payment Submission")> PendingPayment = 6
        <ComponentModel.Description("Needs Receipt Creation")> PendingReceipt = 7
        <ComponentModel.Description("Needs Vitals Status Update")> PendingVitalsStatusUpdate = 8
        <ComponentModel.Description("Needs eCertification Processing")> PendingECertification = 9
    End Enum
End Namespace
