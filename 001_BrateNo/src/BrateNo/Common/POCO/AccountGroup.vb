Namespace BrateNo.Common.POCO
''' <summary>
''' A group of revenue accounts that reports total together, with the accounts in it.
''' </summary>
Public Class AccountGroup
    Public Property AccountGroupId As Integer
    Public Property ReportName As String
    Public Property Description As String
    Public Property SortOrder As Integer?
    Public Property AssociatedRevenueAccounts As New List(Of AccountLite)
End Class
End Namespace
