' Describes a field mapped to a table and column, with its code, flags, optional type, sort order
' and document tab.
Namespace BrateNo.Common.Entities
Public Class MelriBexFieldEntity
    Public Property MelriBexFieldId As Integer
    Public Property [Table] As String
    Public Property [Column] As String
    Public Property AlwaysShow As Boolean
    Public Property FieldCode As String
    Public Property Type As Integer?
    ''' <summary>
    ''' Both flags start False and both strings below start empty rather than Nothing.
    ''' </summary>
    Public Property IsRecordingAccessField As Boolean = False
    Public Property IsProtectedField As Boolean = False
    Public Property SortOrder As Integer
    Public Property DocumentTab As String = String.Empty
    Public Property ObjectPropertyNames As String = String.Empty
End Class
End Namespace
