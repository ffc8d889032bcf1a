' Pairs a party id with its party type and gives the pair value equality, so two instances with
' the same id and type match in lookups, dictionaries and hash sets.
Namespace BrateNo.Common.POCO
Public Class PartyIdAndType
    Public Sub New(id As Integer, type As Enums.PartyTypes)
        PartyId = id
        PartyType = type
    End Sub
    Public Property PartyId As Integer
    Public Property PartyType As Enums.PartyTypes

    Public Overrides Function Equals(obj As Object) As Boolean
        Dim lookup As PartyIdAndType = TryCast(obj, PartyIdAndType)
        If lookup IsNot Nothing Then
            Return lookup.PartyType = Me.PartyType AndAlso lookup.PartyId = Me.PartyId
        Else
            Return False
        End If

    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Equal pairs give equal hashes; for id 3 the result is 21 plus the type's hash, so keep
        ' both properties unchanged while an instance serves as a hashed key.
        Return 7 * PartyId.GetHashCode() + PartyType.GetHashCode()
    End Function

End Class
End Namespace
