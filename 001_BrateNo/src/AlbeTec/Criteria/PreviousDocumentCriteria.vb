' Holds the values used to look up a previous document.
Namespace AlbeTec.Criteria
    Public Class PreviousDocumentCriteria
        Public Property CurrentDocumentNumber As String
        Public Property DepartmentId As Integer?
        Public Property RecordDateTime As Date?
    End Class
End Namespace
