' Pairs a party id with its party type and gives the pair value equality, so separate instances
' with the same id and type compare equal and produce the same hash code.
Imports AlbeTec.Enums

Namespace AlbeTec.POCO
Public Class PartyIdAndType
    Public Sub New(id As Integer, type As PartyTypes)
        Me.PartyId = id
        Me.PartyType = type
    End Sub

    Public Property PartyId() As Integer
    Public Property PartyType() As PartyTypes

    Public Overrides Function Equals(obj As Object) As Boolean
        Dim other = TryCast(obj, PartyIdAndType)
        If other IsNot Nothing Then
            Return other.PartyType = Me.PartyType AndAlso other.PartyId = Me.PartyId
        End If
        Return False
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return 7 * Me.PartyId.GetHashCode() + Me.PartyType.GetHashCode()
    End Function
End Class
End Namespace
