' Plain data holder for one customer entry in a drop-down: name, id, mailing address, and whether
' that customer is charged.
Namespace BrateNo.Classes.DTO
Public Class CustomerDropDownItem
    Public Property CustomerName As String
    Public Property CustomerId As String
    Public Property CustomerAddressLine1 As String
    Public Property CustomerAddressLine2 As String
    Public Property CustomerCity As String
    Public Property CustomerState As String
    Public Property CustomerZip As String
    Public Property ChargeCustomer As Boolean

End Class
End Namespace
