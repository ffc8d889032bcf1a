Namespace BrateNo.Forms.ReceiptingAndPayments
''' <summary>
''' The pay-on-account receipt as it was opened, kept so saving can log what the user changed.
''' </summary>
Public Structure PoaOriginal
    Public CustomerName As String
    Public ReceiptDateTime As Date
    Public PaymentAdded As Boolean
    Public PaymentDeleted As Boolean
End Structure
End Namespace
