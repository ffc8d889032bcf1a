' Pairs document and image entity lists, both initialized empty instead of Nothing.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.POCO.Results
Public Class DocumentResyncResult
    Public Property Documents As New List(Of DocumentEntity)
    Public Property Images As New List(Of ImageEntity)

End Class
End Namespace
