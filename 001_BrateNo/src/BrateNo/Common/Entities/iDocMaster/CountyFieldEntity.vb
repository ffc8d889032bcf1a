' Plain data class that ties a field to a county with a display name; the two IDs and Visible may
' be Nothing.
Imports System.ComponentModel.DataAnnotations

Namespace BrateNo.Common.Entities.iDocMaster
Public Class CountyFieldEntity
    Public Property Id As Integer
    Public Property FieldId As Integer?
    Public Property CountyId As Integer?
    Public Property DisplayName As String
    Public Property Visible As Boolean?
End Class
End Namespace
