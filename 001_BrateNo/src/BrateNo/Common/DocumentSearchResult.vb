Imports BrateNo.Common.POCO

Namespace BrateNo.Common
''' <summary>
''' The documents a document search found, by record date and number.
''' </summary>
Public Class DocumentSearchResult
    Public Property Documents As New List(Of MinimalDocumentSearchResult)
End Class
End Namespace
