' Describes a receipt's customer as eight strings: name, two address lines, city, state, zip,
' phone and email.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedReceipt
    Property CustomerName() As String
    Property CustomerAddressLine1() As String
    Property CustomerAddressLine2() As String
    Property CustomerCity() As String
    Property CustomerState() As String
    Property CustomerZip() As String
    Property CustomerPhone() As String

    Property CustomerEmail() As String
End Interface
End Namespace
