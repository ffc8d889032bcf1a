' One key/value choice within an option set, linked by both id and entity; Key and Value default
' to empty strings.
Namespace BrateNo.Common.Entities
Public Class ERequestPDFFieldValueOptionEntity
	Public Property ERequestFieldValueOptionId As Integer
	Public Property ERequestFieldValueOptionSetId As Integer
	Public Property ERequestFieldValueOptionSetEntity As ERequestFieldValueOptionSetEntity
	Public Property Key As String = String.Empty
	Public Property Value As String = String.Empty
End Class
End Namespace
