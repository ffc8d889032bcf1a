' Holds a lookup's identifier and string key, which ERequestLookupValueEntity refers back to.
Namespace BrateNo.Common.Entities
Public Class ERequestLookupEntity
    Public Property ERequestLookupId As Integer
    Public Property ERequestLookupKey As String
End Class
End Namespace
