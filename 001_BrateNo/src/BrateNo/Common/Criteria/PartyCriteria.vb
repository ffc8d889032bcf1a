' Holds party lookup options: document IDs, primary selection flags, an optional type and sort,
' and delimiter settings.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Criteria
Public Class PartyCriteria
    Public Property Deliminate As Boolean
    Public Property DeliminateChar As String
    ''' <summary>
    ''' Starts as an empty list, so callers can Add IDs without a null check.
    ''' </summary>
    Public Property DocumentIds As New List(Of Integer)
    Public Property OnlyPrimary As Boolean
    Public Property ExcludePrimary As Boolean
    Public Property PartyType As PartyTypes?
    Public Property SortOrder As Integer?
    Public Property CanViewProtectedFields As Boolean
End Class
End Namespace
