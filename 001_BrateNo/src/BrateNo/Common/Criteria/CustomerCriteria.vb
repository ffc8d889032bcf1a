' Carries customer selection options as plain settable properties, with no logic.
Namespace BrateNo.Common.Criteria
Public Class CustomerCriteria
    Public Property CapitalizeCustomerName As Boolean
    ''' <summary>
    ''' Nullable, so it stays Nothing until a group is assigned.
    ''' </summary>
    Public Property CustomerGroupFilter As Integer?
    Public Property IncludeInactiveCustomers As Boolean
    Public Property IncludeBlankItemAtTop As Boolean
    Public Property OnlyCreditOrDebitCustomers As Boolean
    Public Property OnlyCashCustomers As Boolean
End Class
End Namespace
