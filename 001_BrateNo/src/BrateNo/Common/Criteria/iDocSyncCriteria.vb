' Holds one string key, which is Nothing until a caller assigns it.
Namespace BrateNo.Common.Criteria

    Public Class iDocSyncCriteria

        Public Property CountyKey As String

    End Class

End Namespace
