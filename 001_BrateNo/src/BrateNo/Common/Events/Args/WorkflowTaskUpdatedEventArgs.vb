' Data holder for a workflow task's integer id and its name.
Namespace BrateNo.Common.Events.Args
    Public Class WorkflowTaskUpdatedEventArgs

        Public Sub New()
        End Sub

        Property TaskID As Integer
        Property TaskName As String

    End Class
End Namespace
