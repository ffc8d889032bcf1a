Namespace BrateNo
''' <summary>
''' One line of the revenue account breakdown (rptRevenueAcctBreakdown's SecondaryData): the account's
''' name and number, the fee and its subtotal, as the report's fields name them.
''' </summary>
Public Class SummaryRevenueAccountItem
    Public Property Name As String
    Public Property Number As String
    Public Property FeeName As String
    Public Property SubTotal As Decimal
End Class
End Namespace
