' Mirrors IProtectedGrantee, with GrantorInformation in place of GranteeInformation.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedGrantor
    Property PartyName() As String
    Property GrantorInformation() As String
End Interface
End Namespace
