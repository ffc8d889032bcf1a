' Pairs a request type id with its name.
Namespace BrateNo.Common.Entities
Public Class ERequestTypeEntity
	Public Property ERequestTypeId As Integer
	Public Property Name As String
End Class
End Namespace
