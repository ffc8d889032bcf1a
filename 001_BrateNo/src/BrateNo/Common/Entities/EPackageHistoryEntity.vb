' Data-only record of one ePackage history entry, keyed to its package by ePackageID.
Namespace BrateNo.Common.Entities
Public Class EPackageHistoryEntity
    Public Property ID As Integer
	Public Property StatusID As Integer
	Public Property ePackageID As Integer
	''' <summary>
	''' May be Nothing when no timestamp is set.
	''' </summary>
	Public Property DateTime As Date?
	Public Property UserID As Integer
	Public Property Title As String
	Public Property Details As String
	Public Property Workstation As String

End Class
End Namespace
