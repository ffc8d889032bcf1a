' Data holder pairing a Long status ID with its description.
Namespace BrateNo.Common.Entities
    Public Class PrintQueueStatusEntity
        Public Property PrintQueueStatusId As Long
        Public Property Description As String
    End Class
End Namespace
