' Exposes a nullable SubdivisionId, so Nothing can mean that no subdivision is set.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedSubdivision
    Property SubdivisionId() As Integer?
End Interface
End Namespace
