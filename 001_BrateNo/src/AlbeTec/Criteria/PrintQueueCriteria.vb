' Holds print queue filters; each one is nullable, so any can be left unset.
Namespace AlbeTec.Criteria
    Public Class PrintQueueCriteria
        Public Property BeginDate As DateTime?
        Public Property EndDate As DateTime?
        Public Property Status As Enums.PrintQueueStatuses?
    End Class
End Namespace
