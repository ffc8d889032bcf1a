' Exposes a single PartyInformation string for a party.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedParty
    Property PartyInformation() As String
End Interface
End Namespace
