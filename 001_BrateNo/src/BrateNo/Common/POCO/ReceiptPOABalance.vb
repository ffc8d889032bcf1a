Namespace BrateNo.Common.POCO
''' <summary>
''' What is left of one pay-on-account receipt for a customer.
''' </summary>
Public Class ReceiptPOABalance
    Public Property POAReceiptID As Integer
    Public Property Balance As Decimal
End Class
End Namespace
