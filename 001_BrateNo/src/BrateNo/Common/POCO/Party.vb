' Holds one party's name and address for a document and gives it value equality, so that sets and
' Distinct merge the same party written with different case or spacing. Equals and GetHashCode
' read the same six strings: PartyName, the two address lines, City, State and ZipCode. Each
' string is trimmed and compared ordinally without case, so equal parties hash alike. DocumentId,
' PartyType, SortOrder, PartyID and the two name fields that start with PT55 play no part in
' equality. Only City, State and PartyInformation are bound to the interfaces.
Namespace BrateNo.Common.POCO

  <Serializable()>
  Public Class Party
    Implements Interfaces.IProtectedParty, Interfaces.IProtectedPartyAddress

    Public Property AddressLine1 As String

    Public Property AddressLine2 As String

    Public Property City As String Implements Interfaces.IProtectedPartyAddress.City

    Public Property DocumentId As Integer

    Public Property PartyInformation As String Implements Interfaces.IProtectedParty.PartyInformation

    Public Property PartyName As String

    Public Property PartyType As Enums.PartyTypes

    Public Property SortOrder As Integer

    Public Property State As String Implements Interfaces.IProtectedPartyAddress.State

    Public Property ZipCode As String

    Public Property PartyID As Integer

    Public Property PT55SFirstName As String

    Public Property PT55LastName As String


    'override so the .distinct of the set compares case-insensitively.
    Public Overrides Function Equals(obj As Object) As Boolean
      ' Comparing with Nothing gives False instead of throwing.
      If obj Is Nothing Then
        Return False
      End If
      ' DirectCast throws InvalidCastException for a non-Party, and a Nothing string field on
      ' either object throws NullReferenceException. For example, a PartyName of " Smith " matches
      ' one of "SMITH".
      Dim castedObj = DirectCast(obj, Party)
      Return castedObj.PartyName.Trim.Equals(Me.PartyName.Trim, StringComparison.OrdinalIgnoreCase) AndAlso
        castedObj.AddressLine1.Trim.Equals(Me.AddressLine1.Trim, StringComparison.OrdinalIgnoreCase) AndAlso
        castedObj.AddressLine2.Trim.Equals(Me.AddressLine2.Trim, StringComparison.OrdinalIgnoreCase) AndAlso
        castedObj.City.Trim.Equals(Me.City.Trim, StringComparison.OrdinalIgnoreCase) AndAlso
        castedObj.State.Trim.Equals(Me.State.Trim, StringComparison.OrdinalIgnoreCase) AndAlso
        castedObj.ZipCode.Trim.Equals(Me.ZipCode.Trim, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Because Xor ignores field order, swapping values between fields (AddressLine1 and
    ''' AddressLine2, say) gives the same hash, while Equals still tells the two apart.
    ''' </summary>
    Public Overrides Function GetHashCode() As Integer
      ' Xor of the trimmed, case-insensitive field hashes. Any Nothing field throws NullReferenceException.
      Return StringComparer.OrdinalIgnoreCase.GetHashCode(Me.PartyName.Trim) Xor
        StringComparer.OrdinalIgnoreCase.GetHashCode(Me.AddressLine1.Trim) Xor
        StringComparer.OrdinalIgnoreCase.GetHashCode(Me.AddressLine2.Trim) Xor
        StringComparer.OrdinalIgnoreCase.GetHashCode(Me.City.Trim) Xor
        StringComparer.OrdinalIgnoreCase.GetHashCode(Me.State.Trim) Xor
        StringComparer.OrdinalIgnoreCase.GetHashCode(Me.ZipCode.Trim)
    End Function

  End Class

End Namespace
