' Sync arguments plus a list of unmatched documents to update.
Namespace BrateNo.Common.POCO.iDocCounty
    Public Class UpdateMelriBexDocumentIdArgs
        Inherits SyncServiceArgs
        Public Property Documents As List(Of iDocUnmatchedDocument)
    End Class
End Namespace
