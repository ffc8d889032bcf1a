' Sync arguments plus a last-sync date held as a DateTime.
Namespace BrateNo.Common.POCO.iDocCounty
    Public Class UpdateLastSyncDateArgs
        Inherits SyncServiceArgs
        Public Property LastSyncDate As DateTime
    End Class
End Namespace
