' Rewrites a LINQ expression tree so that chosen parameter nodes, matched by reference, are
' swapped for others. This lets one lambda's body be reused under another lambda's parameters.
Imports System.Linq.Expressions

Namespace BrateNo.Common.Core
Public Class ExpressionParameterReplacer
    Inherits ExpressionVisitor

    Private Property ParameterReplacements As IDictionary(Of ParameterExpression, ParameterExpression)

    Public Sub New(fromParameters As IList(Of ParameterExpression), toParameters As IList(Of ParameterExpression))
        ParameterReplacements = New Dictionary(Of ParameterExpression, ParameterExpression)()
        For i As Integer = 0 To fromParameters.Count - 1 Step 1
            ' Parameters are paired by position, and pairing stops at the shorter list. A
            ' parameter that appears twice in fromParameters makes Dictionary.Add throw.
            If i = toParameters.Count Then Return
            ParameterReplacements.Add(fromParameters(i), toParameters(i))
        Next
    End Sub

    Protected Overrides Function VisitParameter(node As ParameterExpression) As Expression
        Dim replacement As ParameterExpression
        If ParameterReplacements.TryGetValue(node, replacement) Then node = replacement
        Return MyBase.VisitParameter(node)
    End Function

End Class
End Namespace
