' Holds per-field settings within a form, keyed by FieldID and FormID, as plain auto-properties.
Namespace BrateNo.Common.Entities
    Public Class FieldOptionEntity
        Public Property FieldID As Integer
        Public Property FormID As Integer
        Public Property FieldName As String
        Public Property TabStop As Boolean
        Public Property SortOrder As Integer

    End Class
End Namespace
