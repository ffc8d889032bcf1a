' Names one workflow step of a document and whether it is complete.
Imports BrateNo.Common.POCO

Namespace BrateNo.Common.POCO
Public Class ERecordingWorkflowDocStep
    Public Property Name As String
    Public Property IsComplete As Boolean

End Class
End Namespace
