Namespace BrateNo.Common.Entities
''' <summary>
''' A data holder with no validation: GridViewTypeId is zero and Name is Nothing until they are set.
''' </summary>
Public Class GridViewTypeEntity
    Public Property GridViewTypeId As Integer
    Public Property Name As String
End Class
End Namespace
