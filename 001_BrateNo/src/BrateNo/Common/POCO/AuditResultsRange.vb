Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' The first and last dates of the audit records held; both unset when there are none.
    ''' </summary>
    Public Class AuditResultsRange
        Public Property BeginDate As Date?
        Public Property EndDate As Date?
    End Class
End Namespace
