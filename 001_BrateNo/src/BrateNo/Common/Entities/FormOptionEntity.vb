' Pairs a form's FormID with its FormName as plain auto-properties.
Namespace BrateNo.Common.Entities
    Public Class FormOptionEntity
        Public Property FormID As Integer
        Public Property FormName As String
    End Class
End Namespace
