' Describes one document of an e-recording package, with its workflow steps, rejections and
' derived completion state.
Imports AlbeTec.Interfaces
Imports AlbeTec.POCO

Namespace AlbeTec.POCO
Public Class ERecordingDocInfo
    Public Property DocInstrument As String
    Public Property IsActive As Boolean
    Public Property ActionItems As List(Of ERecordingWorkflowDocStep)
    Public Property Sort As Integer
    Public ReadOnly Property AreAllStepsComplete As Boolean
        Get
            ' False for null or empty ActionItems; otherwise true when all steps are complete or
            ' any rejection exists, so one open step plus a rejection gives true.
            Return ActionItems IsNot Nothing AndAlso ActionItems.Any() AndAlso (Not ActionItems.Any(Function(s) Not s.IsComplete) OrElse Rejections.Any())
        End Get
    End Property
    Public Property AccordionGroup As Object
    Public Property EPackageId As Integer
    Public Property DocumentSequence As Integer
    Public Property Rejections As List(Of ERejectionReason) = New List(Of ERejectionReason)
    Public Property Approved As Boolean
End Class
End Namespace
