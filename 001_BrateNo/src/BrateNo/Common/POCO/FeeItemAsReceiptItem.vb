' Pairs a receipt item's id and name with its fee amount.
Namespace BrateNo.Common.POCO
Public Class FeeItemAsReceiptItem  
    Public Property Fees As Decimal
    Public Property ItemName As String
    Public Property ReceiptItemId As Integer   
End Class
End Namespace
