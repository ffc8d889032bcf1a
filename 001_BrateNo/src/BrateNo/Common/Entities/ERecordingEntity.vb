' Data holder linking an ERecording id to a document whose numeric ID may be absent.
Namespace BrateNo.Common.Entities
Public Class ERecordingEntity
    Public Property ERecordingId As Integer
    Public Property DocumentID As Nullable(Of Integer)
    Public Property DocumentGUID As String
End Class
End Namespace
