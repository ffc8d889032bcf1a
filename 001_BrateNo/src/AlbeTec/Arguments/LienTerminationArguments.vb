' Bundles the liens to terminate with the termination document, user and workstation for one
' request.
Imports AlbeTec.POCO

Namespace AlbeTec.Arguments
Public Class LienTerminationArguments
    Public Property Liens As List(Of LienTermination)
    Public Property TerminationDocumentId As Integer
    Public Property UserId As Integer
    Public Property Workstation As String
End Class
End Namespace
