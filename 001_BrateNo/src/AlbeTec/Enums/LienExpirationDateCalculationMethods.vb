' Base date for lien expiration: issue date (1) or received date (2).
Namespace AlbeTec.Enums
    Public Enum LienExpirationDateCalculationMethods
        IssueDate = 1
        ReceivedDate = 2
    End Enum
End Namespace
