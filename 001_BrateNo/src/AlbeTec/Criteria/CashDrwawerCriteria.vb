' Plain settings object with no logic; code reading it decides what each flag means.
Namespace BrateNo.Common.Criteria
Public Class CashDrwawerCriteria
    Public Property IncludeInactive As Boolean
    Public Property IncludeInitialEntry As Boolean
    Public Property InitialEntryText As String
    Public Property WorkstationFilter As String
End Class
End Namespace
