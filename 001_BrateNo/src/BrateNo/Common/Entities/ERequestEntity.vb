' Holds one submitted request with its customer, submission date, status, shipping, payment
' confirmation, receipt and processing date. Documents point back to it through their ERequestId.
Namespace BrateNo.Common.Entities
Public Class ERequestEntity
    Public Property ERequestID As Integer
    Public Property RequestNumber As Integer
    Public Property Customer As String = String.Empty
    Public Property CustomerEmail As String = String.Empty
    Public Property SubmittedDate As Date
    Public Property StatusId As Integer
    Public Property ShippingDescription As String = String.Empty
    Public Property ShippingAmount As Decimal
    Public Property OriginalXML As String

    Public Property ERequestStatusEntity As ERequestStatusEntity
    Public Property ReceiptEntity As ReceiptEntity
    Public Property PaymentConfirmationNumber As String = String.Empty
    ''' <summary>
    ''' Nullable, so a request can exist without a receipt; ReceiptEntity holds the matching object
    ''' when present.
    ''' </summary>
    Public Property ReceiptId As Integer?
    Public Property DateProcessed As Date?
    Public Property PackageRejectionReason As String = String.Empty
End Class
End Namespace
