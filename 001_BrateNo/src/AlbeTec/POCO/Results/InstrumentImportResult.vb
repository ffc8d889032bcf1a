' Pairs an imported instrument count with validation items, whose list starts empty.
Imports AlbeTec.Core

Namespace AlbeTec.POCO.Results
    Public Class InstrumentImportResult
        Public Property ImportedInstrumentCount As Integer
        Public Property ValidationResults As New List(Of ValidationItem)
    End Class
End Namespace
