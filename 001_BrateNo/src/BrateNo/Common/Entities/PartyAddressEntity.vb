' Plain address record tied to a party by PartyId.
Namespace BrateNo.Common.Entities
Public Class PartyAddressEntity
    Public Property PartyId As Integer
    ''' <summary>
    ''' Each string starts as String.Empty rather than Nothing, so unset fields read as empty.
    ''' </summary>
    Public Property AddressLine1 As String = String.Empty
    Public Property AddressLine2 As String = String.Empty
    Public Property City As String = String.Empty
    Public Property State As String = String.Empty
    Public Property ZipCode As String = String.Empty

End Class
End Namespace
