' Carries two workstation strings and one flag with no logic; the strings stay Nothing until set.
Namespace BrateNo.Common.Criteria

    Public Class ExportProfileCriteria

        Public Property ExcludedWorkstation As String

        Public Property IncludeWorkstationNameInListItemText As Boolean

        Public Property WorkstationFilter As String
    End Class
End Namespace
