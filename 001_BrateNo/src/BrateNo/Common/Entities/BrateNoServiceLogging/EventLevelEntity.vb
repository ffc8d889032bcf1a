' Plain data holder pairing a numeric event level key with its text description.
Namespace BrateNo.Common.Entities.BrateNoServiceLogging
    Public Class EventLevelEntity
        Public Property EventLevelId As Integer

        Public Property Description As String
    End Class
End Namespace
