' Holds date bounds, a breakdown choice and department IDs with no logic.
Namespace BrateNo.Common.Criteria

    Public Class RecordingVolumeBySourceCriteria

        Public Property BeginDate As Date?
        Public Property BreakdownType As Enums.DocumentsRecordedOverTimeBreakdownType
        ''' <summary>
        ''' Not created here, so it stays Nothing until a caller assigns a list.
        ''' </summary>
        Public Property Departments As List(Of Integer)
        Public Property EndDate As Date?
        Public Property UseDocumentSources As Boolean

    End Class

End Namespace
