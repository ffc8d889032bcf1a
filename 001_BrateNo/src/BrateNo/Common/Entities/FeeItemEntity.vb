' Describes one fee item as plain auto-properties and can carry the related AccountEntity object
' alongside the AccountId key.
Namespace BrateNo.Common.Entities
    Public Class FeeItemEntity
        ''' <summary>
        ''' Starts as Nothing, and nothing in this class fills it or keeps it in step with
        ''' AccountId.
        ''' </summary>
        Public Property AccountEntity As AccountEntity

        Public Property FeeItemId As Integer

        Public Property FeeStructureId As Integer?

        Public Property AccountId As Integer?

        Public Property Name As String

        Public Property Formula As String

        Public Property Active As Boolean

        Public Property LabelCode As String

        Public Property SeparateLineItem As Boolean

        Public Property MortgageRegReport As Boolean
    End Class
End Namespace
