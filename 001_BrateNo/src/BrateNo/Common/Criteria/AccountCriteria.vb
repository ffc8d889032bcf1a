' Property bag of filter and display options for account lookups; the nullable members can hold
' Nothing, which is distinct from False or zero.
Namespace BrateNo.Common.Criteria
    Public Class AccountCriteria

        Public Property RevenueAccountTypeFilter() As Enums.RevenueAccountTypes?
        Public Property IncludeInitialEntry() As Boolean
        Public Property IncludeInactive() As Boolean?
        Public Property InitialEntryText() As String
        Public Property AccountGroupID() As Integer?
        Public Property IncludeAccountGroupInName() As Boolean
    End Class
End Namespace
