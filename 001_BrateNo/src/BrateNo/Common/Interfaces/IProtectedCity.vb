' Exposes a nullable CityId, so an implementer can give Nothing for no city.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedCity
    Property CityId() As Integer?
End Interface
End Namespace
