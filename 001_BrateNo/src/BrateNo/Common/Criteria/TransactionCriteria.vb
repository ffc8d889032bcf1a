' Filter options for transaction queries. It combines nullable scalar filters, a receipt number
' range held as strings, and two lists of revenue account IDs.
Namespace BrateNo.Common.Criteria
    Public Class TransactionCriteria

#Region "Contructor"

        ''' <summary>
        ''' Creates both lists up front so callers can Add to them without a null check; the setters
        ''' can still assign Nothing later.
        ''' </summary>
        Public Sub New()
            RevenueAccountFilters = New List(Of Integer)
            RevenueAccountsToExclude = New List(Of Integer)
        End Sub

#End Region

#Region "Properties"

        Public Property AffectsCashFilter As Boolean?
        Public Property BeginDate As Date?
        Public Property CashDrawerFilter As Integer?
        Public Property EndDate As Date?
        Public Property ReceiptNumberRangeBegin As String
        Public Property ReceiptNumberRangeEnd As String
        Public Property RevenueAccountFilters As List(Of Integer)
        Public Property RevenueAccountsToExclude As List(Of Integer)
        Public Property UserIdFilter As Integer?

#End Region

    End Class
End Namespace
