' Holds transaction ID, payment and transaction types as properties, with Amount as a public
' field.
Namespace BrateNo.Common.POCO
Public Class VoidTransactionInfo
    Property PaymnetType As String
    Public Amount As Decimal
    Property TransactionId As Integer
    Property TransactionType As String

End Class
End Namespace
