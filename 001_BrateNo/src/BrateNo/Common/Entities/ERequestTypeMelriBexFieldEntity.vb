Namespace BrateNo.Common.Entities
''' <summary>
''' Joins a request type to a MelriBex field through both ids.
''' </summary>
Public Class ERequestTypeMelriBexFieldEntity
	Public Property ERequestTypeMelriBexFieldId As Integer
	Public Property ERequestTypeId As Integer
	Public Property ERequestTypeEntity As ERequestTypeEntity
	Public Property MelriBexFieldId As Integer
	Public Property MelriBexFieldEntity As MelriBexFieldEntity
End Class
End Namespace
