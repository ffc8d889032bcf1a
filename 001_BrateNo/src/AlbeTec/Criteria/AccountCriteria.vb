' Holds account filter settings as plain settable properties with no logic of its own.
Namespace AlbeTec.Criteria
    Public Class AccountCriteria
        Public Property RevenueAccountTypeFilter As Enums.RevenueAccountTypes?
        Public Property IncludeInitialEntry As Boolean
        ''' <summary>
        ''' Unlike the plain Boolean flags, which default to False, this is nullable and so also has
        ''' an unset state of Nothing.
        ''' </summary>
        Public Property IncludeInactive As Boolean?
        Public Property InitialEntryText As String
        Public Property AccountGroupID As Integer?
        Public Property IncludeAccountGroupInName As Boolean
    End Class
End Namespace
