Namespace BrateNo.Common.Entities
''' <summary>
''' One custom (extended) field definition of CustomFields, in a field group.
''' </summary>
Public Class CustomFieldEntity
    Public Property FieldId As Integer
    Public Property FieldGroupId As Integer?
    Public Property FieldName As String
    Public Property FieldType As String
    Public Property MaxLength As Integer?
    Public Property ListValues As String
    Public Property SortOrder As Integer?
End Class

''' <summary>
''' The value a document holds for one custom field (CustomFieldValues).
''' </summary>
Public Class CustomFieldValueEntity
    Public Property FieldValueId As Integer
    Public Property FieldId As Integer?
    Public Property DocumentId As Integer?
    Public Property FieldValue As String
End Class
End Namespace
