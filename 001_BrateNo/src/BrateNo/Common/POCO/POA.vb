Namespace BrateNo.Common.POCO
''' <summary>
''' A customer's pay-on-account receipt with the amount still open on it.
''' </summary>
Public Class POA
    Public Property POAReceiptId As Integer
    Public Property Balance As Decimal
End Class
End Namespace
