' Holds an image type's id, name and two Boolean flags for privacy and export.
Namespace BrateNo.Common.Entities
    Public Class ImageTypeEntity
        Public Property ImageTypeId As Integer
        Public Property Name As String
        Public Property IsPrivate As Boolean
        Public Property ExportToiDoc As Boolean
    End Class
End Namespace
