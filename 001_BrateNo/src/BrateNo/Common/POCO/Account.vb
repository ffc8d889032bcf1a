Namespace BrateNo.Common.POCO
''' <summary>
''' A revenue account as the account forms edit it.
''' </summary>
Public Class Account
    Public Property AccountId As Integer
    Public Property AccountNumber As String
    Public Property Name As String
    Public Property RevenueAccountType As Enums.RevenueAccountTypes
    Public Property SortOrder As Integer?
    Public Property Active As Boolean?
    Public Property AccountGroupId As Integer?
    Public Property AccountGroupName As String
    Public Property AccountTypeName As String
End Class
End Namespace
