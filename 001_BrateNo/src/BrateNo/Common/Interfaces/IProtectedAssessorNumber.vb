' Exposes a single AssessorNumber1 string for any implementing type.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedAssessorNumber
    Property AssessorNumber1() As String
End Interface
End Namespace
