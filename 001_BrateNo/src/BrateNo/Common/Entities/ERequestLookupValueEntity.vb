' Holds one key/value entry of a lookup, linked to its parent by eRequestLookupId and by the
' eRequestLookupEntity object.
Namespace BrateNo.Common.Entities
Public Class ERequestLookupValueEntity
    Public Property eRequestLookupValueId As Integer
    Public Property eRequestLookupId As Integer
    Public Property eRequestLookupEntity As ERequestLookupEntity
    Public Property Key As String
    Public Property Value As String

End Class
End Namespace
