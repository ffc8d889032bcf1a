' Exposes only City and State, fewer members than the grantor and grantee address interfaces.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedPartyAddress
    Property City() As String
    Property State() As String
End Interface
End Namespace
