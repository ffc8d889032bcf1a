' Carries optional lien query values as nullable properties, so unset values stay Nothing.
Namespace AlbeTec.Criteria
Public Class LienCriteria
    Public Property Released As Boolean?
    Public Property TerminationDocumentId As Integer?
End Class

Public Class TitleLienCriteria
    Public Property DocumentId As Integer?
    Public Property Released As Boolean?
End Class
End Namespace
