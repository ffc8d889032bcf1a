Namespace BrateNo.Common.POCO
''' <summary>
''' One change made to a saved receipt (customer name, date, an item's charge, a payment), logged
''' with its old and new values.
''' </summary>
Public Class ReceiptChangeEntry
    Public Property FieldID As Integer
    Public Property ReceiptItemID As Integer
    Public Property OldValue As String
    Public Property NewValue As String
End Class
End Namespace
