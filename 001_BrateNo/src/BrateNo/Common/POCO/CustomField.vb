' Plain data holder for one custom field's definition; nullable integers leave group, maximum
' length and sort order unset.
Namespace BrateNo.Common.POCO
Public Class CustomField
    Public Property CustomFieldId As Integer
    Public Property FieldGroupId As Integer?
    Public Property FieldName As String
    Public Property FieldType As String
    Public Property ListValues As String
    Public Property MaxLength As Integer?
    Public Property SortOrder As Integer?
End Class
End Namespace
