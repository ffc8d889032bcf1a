Namespace BrateNo.Common.POCO
''' <summary>
''' A fee input offered on a receipt item, with the value entered for it.
''' </summary>
Public Class ReceiptInputFee
    Public Property FeeInputId As Integer
    Public Property FeeInputCode As String
    Public Property Value As String
End Class
End Namespace
