' Plain data holder that pairs an entry id with its return-to party: id, name, mailing address,
' email with its default flag, batch label printing flag, and an Integer customer id.
Namespace BrateNo.Classes.DTO
Public Class EntryReturnTo
    Property EntryId As Integer
    Public Property ReturnToId As Integer
    Public Property ReturnToName As String
    Public Property ReturnToAddress1 As String
    Public Property ReturnToAddress2 As String
    Public Property ReturnToCity As String
    Public Property ReturnToState As String
    Public Property ReturnToZip As String
    Public Property ReturnToEmail As String
    Public Property ReturnToEmailByDefault As Boolean
    Public Property PrintLabelsInBatch As Boolean

    Public Property CustomerId As Integer
End Class
End Namespace
