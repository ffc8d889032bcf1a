' Groups fee items under one structure; Active is a nullable Boolean, so it may be True, False or
' Nothing.
Namespace BrateNo.Common.Entities
    Public Class FeeStructureEntity
        Public Property Active As Boolean?

        Public Property FeeItems As List(Of FeeItemEntity)

        Public Property FeeStructureID As Integer

        Public Property Name As String

        Public Property RequirePagesInput As Boolean

    End Class

End Namespace
