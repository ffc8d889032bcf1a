' Pairs a request status id with its name.
Namespace BrateNo.Common.Entities
Public Class ERequestStatusEntity
	Public Property ERequestStatusId As Integer
	Public Property Name As String
End Class
End Namespace
