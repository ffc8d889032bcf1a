' Carries a receipt number and its type as two strings.
Namespace BrateNo.Common.POCO
Public Class VoidReceipt
    Public Property ReceiptNumber As String
    Public Property Type As String
End Class
End Namespace
