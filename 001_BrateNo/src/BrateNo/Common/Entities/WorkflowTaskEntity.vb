' Data holder for one workflow task, whose optional numbers start as Nothing.
Namespace BrateNo.Common.Entities
    Public Class WorkflowTaskEntity
        Public Sub New()
            WorkflowTaskTypeId = 0
        End Sub

        Public Property TaskId As Integer
        Public Property TaskName As String
        Public Property ReportSort As Integer?
        ''' <summary>
        ''' Brackets escape names that clash with Visual Basic keywords.
        ''' </summary>
        Public Property [Group] As Integer?
        Public Property [Type] As Integer?
        Public Property TaskKey As Integer?
        ''' <summary>
        ''' Non-nullable, so it always holds a number, 0 when unset.
        ''' </summary>
        Public Property WorkflowTaskTypeId As Integer

    End Class
End Namespace
