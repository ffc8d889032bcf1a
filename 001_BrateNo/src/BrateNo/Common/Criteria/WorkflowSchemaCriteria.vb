' Task type filter and blank item flag; the filter is not nullable, so it defaults to the enum's
' zero value.
Namespace BrateNo.Common.Criteria
    Public Class WorkflowSchemaCriteria

#Region "Properties"

        Public Property WorkflowTaskTypeFilter As Enums.WorkflowTaskTypes
        Public Property AddBlankItem As Boolean

#End Region

    End Class
End Namespace
