' Holds the values for a document-image request; both integer lists start empty, so callers can
' Add to them without creating them first.
Namespace BrateNo.Common.Criteria
    Public Class GetDocumentImagesCriteria
        Public Property DocumentIds As List(Of Integer)
        Public Property PageFilter As List(Of Integer)
        Public Property IncludePrivateImages As Boolean
        Public Property ResourcePath As String

        Public Sub New()
            DocumentIds = New List(Of Integer)
            PageFilter = New List(Of Integer)
        End Sub
    End Class
End Namespace
