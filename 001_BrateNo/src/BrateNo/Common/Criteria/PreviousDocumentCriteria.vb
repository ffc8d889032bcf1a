' Holds a document number together with a nullable department ID and a nullable record date-time.
Namespace BrateNo.Common.Criteria

    Public Class PreviousDocumentCriteria
        Public Property CurrentDocumentNumber As String
        Public Property DepartmentId As Integer?
        Public Property RecordDateTime As DateTime?
    End Class

End Namespace
