' Exposes a grantee's PartyName and GranteeInformation as two separate strings.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedGrantee
    Property PartyName() As String
    Property GranteeInformation() As String
End Interface
End Namespace
