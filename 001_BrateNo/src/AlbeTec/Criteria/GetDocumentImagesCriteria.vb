' Holds document image request settings as plain properties with no logic.
Namespace AlbeTec.Criteria
    Public Class GetDocumentImagesCriteria
        ''' <summary>
        ''' Both lists are created empty for each new instance, so callers can add to them without
        ''' creating them first.
        ''' </summary>
        Public Property DocumentIds As New List(Of Integer)
        Public Property PageFilter As New List(Of Integer)
        Public Property IncludePrivateImages As Boolean
        Public Property ResourcePath As String
    End Class
End Namespace
