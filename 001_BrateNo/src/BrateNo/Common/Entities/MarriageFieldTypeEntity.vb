' Plain data holder pairing a marriage field type id with its description.
Namespace BrateNo.Common.Entities
Public Class MarriageFieldTypeEntity
    Public Property Description As String
    Public Property MarriageFieldTypeID As Integer
End Class
End Namespace
