' Sync arguments plus a display date passed as text.
Namespace BrateNo.Common.POCO.iDocCounty
    Public Class UpdateDisplayDateArgs
        Inherits SyncServiceArgs
        Public Property DisplayDate As String = String.Empty
    End Class
End Namespace
