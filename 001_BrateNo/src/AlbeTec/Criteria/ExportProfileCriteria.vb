' Holds workstation-related export profile filter settings as plain properties with no logic.
Namespace AlbeTec.Criteria
    Public Class ExportProfileCriteria
        Public Property ExcludedWorkstation As String
        Public Property IncludeWorkstationNameInListItemText As Boolean
        Public Property WorkstationFilter As String

    End Class
End Namespace
