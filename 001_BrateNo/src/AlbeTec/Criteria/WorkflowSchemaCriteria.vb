' Holds a non-nullable workflow task type filter and a blank-item flag.
Namespace AlbeTec.Criteria
Public Class WorkflowSchemaCriteria
    Public Property WorkflowTaskTypeFilter As Enums.WorkflowTaskTypes
    Public Property AddBlankItem As Boolean
End Class
End Namespace
