Namespace BrateNo.Common.Criteria
    ''' <summary>
    ''' The documents of a document report: recorded between two dates, or numbered between two
    ''' document numbers.
    ''' </summary>
    Public Class GetDocumentsByDateOrNumberRangeCriteria
        Public Property BeginDate As Date?
        Public Property EndDate As Date?
        Public Property BeginDocumentNumber As String
        Public Property EndDocumentNumber As String
    End Class
End Namespace
