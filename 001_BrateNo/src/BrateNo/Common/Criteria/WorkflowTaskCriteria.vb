' Task key exclusions and an optional nullable task type filter for workflow task lookups.
Namespace BrateNo.Common.Criteria
    Public Class WorkflowTaskCriteria

#Region "Constructor"

        ''' <summary>
        ''' Starts with an empty exclusion list so task keys can be added without a null check.
        ''' </summary>
        Public Sub New()
            ExcludedTaskKeys = New List(Of Enums.WorkflowTaskKeys)
        End Sub

#End Region

#Region "Properties"

        Public Property ExcludedTaskKeys As List(Of Enums.WorkflowTaskKeys)
        Public Property TypeFilter As Enums.WorkflowTaskTypes?

#End Region

    End Class
End Namespace
