Imports System.Linq.Expressions

Namespace BrateNo.Common.Core.Extensions
    ''' <summary>
    ''' Joins two predicates over T into one, so criteria classes can build a filter clause by
    ''' clause. The right predicate's parameter is rewritten to the left one's, so the result is a
    ''' single lambda that LINQ providers can translate.
    ''' </summary>
    Public NotInheritable Class ExpressionExtension(Of T)

        Private Sub New()
        End Sub

        Public Shared Function [AndAlso](left As Expression(Of Func(Of T, Boolean)), right As Expression(Of Func(Of T, Boolean))) As Expression(Of Func(Of T, Boolean))
            Return _Combine(left, right, ExpressionType.AndAlso)
        End Function

        Public Shared Function [OrElse](left As Expression(Of Func(Of T, Boolean)), right As Expression(Of Func(Of T, Boolean))) As Expression(Of Func(Of T, Boolean))
            Return _Combine(left, right, ExpressionType.OrElse)
        End Function

        Private Shared Function _Combine(left As Expression(Of Func(Of T, Boolean)), right As Expression(Of Func(Of T, Boolean)), joinType As ExpressionType) As Expression(Of Func(Of T, Boolean))
            If left Is Nothing Then Return right
            If right Is Nothing Then Return left
            Dim rightBody = New ExpressionParameterReplacer(right.Parameters, left.Parameters).Visit(right.Body)
            Return Expression.Lambda(Of Func(Of T, Boolean))(Expression.MakeBinary(joinType, left.Body, rightBody), left.Parameters)
        End Function

    End Class
End Namespace
