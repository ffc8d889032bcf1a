' Flat data holder for a party's name, two-line address and code, with State kept as text rather
' than a numeric ID.
Namespace BrateNo.Common.Entities
    Public Class PartyLookupEntity
        Public Property PartyLookupId As Integer
        Public Property PartyName As String
        Public Property Address1 As String
        Public Property Address2 As String
        Public Property City As String
        Public Property State As String
        Public Property Zip As String
        Public Property PartyCode As String
    End Class
End Namespace
