' Holds state lookup values: abbreviation, name and a nullable id.
Namespace BrateNo.Common.Criteria
Public Class StateCriteria
    Public Property StateAbbreviation As String
    Public Property StateId As Integer?
    Public Property StateName As String
End Class

End Namespace
