' Plain data holder for a receipt customer's name, postal address and email, with no behaviour of
' its own.
Namespace BrateNo.Automation.Receipts
Public Class Customer

    Public Property ID As Integer
    Public Property Name As String
    Public Property Address1 As String
    Public Property Address2 As String
    Public Property City As String
    Public Property State As String
    Public Property Zip As String
    Public Property Email As String

End Class
End Namespace
