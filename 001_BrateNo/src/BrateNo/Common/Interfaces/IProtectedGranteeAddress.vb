' Holds a grantee address in five string members, named exactly as in IProtectedGrantorAddress.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedGranteeAddress
    Property AddressLine1() As String
    Property AddressLine2() As String
    Property City() As String
    Property State() As String
    Property ZipCode() As String
End Interface
End Namespace
