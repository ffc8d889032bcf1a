' Groups party query settings: DocumentIds starts as an empty list that callers can add to
' directly, and PartyType is nullable.
Imports AlbeTec.Enums

Namespace AlbeTec.Criteria
Public Class PartyCriteria
    Public Property Deliminate As Boolean
    Public Property DeliminateChar As String
    Public Property DocumentIds As New List(Of Integer)
    Public Property OnlyPrimary As Boolean
    Public Property ExcludePrimary As Boolean
    Public Property PartyType As PartyTypes?
End Class
End Namespace
