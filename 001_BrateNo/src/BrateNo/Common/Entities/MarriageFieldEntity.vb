Namespace BrateNo.Common.Entities
''' <summary>
''' A data holder: MarriageFieldId is zero and Description is Nothing until they are set.
''' </summary>
Public Class MarriageFieldEntity
    Public Property MarriageFieldId As Integer
    Public Property Description As String
End Class
End Namespace
