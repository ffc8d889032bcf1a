' Two nullable lien filters, each starting as Nothing rather than False or zero.
Namespace BrateNo.Common.Criteria
    Public Class LienCriteria
        Public Property Released() As Boolean?
        Public Property TerminationDocumentId() As Integer?
    End Class
End Namespace
