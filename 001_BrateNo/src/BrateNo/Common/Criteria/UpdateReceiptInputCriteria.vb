' Carries one receipt input update: two ids and the new value as text.
Namespace BrateNo.Common.Criteria
Public Class UpdateReceiptInputCriteria
    Public Property ReceiptInputId As Integer
    Public Property FeeInputId As Integer
    Public Property Value As String
End Class
End Namespace
