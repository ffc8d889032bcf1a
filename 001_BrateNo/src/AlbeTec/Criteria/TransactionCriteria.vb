' Collects transaction query values: nullable dates, ids and flags stay Nothing until set, and
' both revenue account lists start empty so callers can add ids directly.
Namespace AlbeTec.Criteria
Public Class TransactionCriteria
    Public Property AffectsCashFilter As Boolean?
    Public Property BeginDate As Date?
    Public Property CashDrawerFilter As Integer?
    Public Property EndDate As Date?
    Public Property ReceiptNumberRangeBegin As String
    Public Property ReceiptNumberRangeEnd As String

    Public Property RevenueAccountFilters As New List(Of Integer)
    Public Property RevenueAccountsToExclude As New List(Of Integer)

    Public Property UserIdFilter As Integer?

End Class
End Namespace
