' Holds an excluded option key under an integer id.
Namespace BrateNo.Common.Entities
Public Class ExcludedOptionEntity
	Public Property ExcludedOptionId As Integer
	Public Property ExcludedOptionKey As String
End Class
End Namespace
