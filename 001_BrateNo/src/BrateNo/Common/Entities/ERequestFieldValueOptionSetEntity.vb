' Groups named key/value options under an integer id and a string key, so PDF fields can reference
' them.
Namespace BrateNo.Common.Entities
Public Class ERequestFieldValueOptionSetEntity
	Public Property ERequestFieldValueOptionSetId As Integer
	Public Property ERequestFieldValueOptionSetKey As String
	Public Property Name As String
	Public Property Options As List(Of ERequestPDFFieldValueOptionEntity)
End Class
End Namespace
