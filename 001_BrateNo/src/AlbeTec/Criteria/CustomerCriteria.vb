' Holds customer-related options as plain settable properties with no logic of its own; each
' Boolean defaults to False.
Namespace AlbeTec.Criteria
Public Class CustomerCriteria
    Public Property CapitalizeCustomerName As Boolean
    ''' <summary>
    ''' Nullable, so it may be left as Nothing.
    ''' </summary>
    Public Property CustomerGroupFilter As Integer?
    Public Property IncludeInactiveCustomers As Boolean
    Public Property IncludeBlankItemAtTop As Boolean
    Public Property OnlyCreditOrDebitCustomers As Boolean
    Public Property OnlyCashCustomers As Boolean
End Class
End Namespace
