' Carries a user-facing error message, an HTTP status code and an event entry id as data contract
' members for serialized faults.
Imports System.Runtime.Serialization
Imports System.Net

Namespace BrateNo.Common.POCO
<DataContract>
Public Class BrateNoWcfFault

    <DataMember>
    Public Property UserErrorMessage As String

    <DataMember>
    Public Property StatusCode As HttpStatusCode

    <DataMember>
    Public Property EventEntryId As Integer

End Class
End Namespace
