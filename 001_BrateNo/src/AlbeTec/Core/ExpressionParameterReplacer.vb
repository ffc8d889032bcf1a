Imports System.Linq.Expressions

Namespace AlbeTec.Core
	''' <summary>
	''' Replaces the parameters in the given expression with the parameters in
	''' the target list.
	''' </summary>
	Public Class ExpressionParameterReplacer
		Inherits ExpressionVisitor
		''' <summary>
		''' Gets or sets the parameter replacements.
		''' </summary>
		''' <value>
		''' The parameter replacements.
		''' </value>
		Private Property ParameterReplacements() As IDictionary(Of ParameterExpression, ParameterExpression)
		''' <summary>
		''' Initializes a new instance of the <see cref="ExpressionParameterReplacer" /> class.
		''' </summary>
		''' <param name="fromParameters">From parameters.</param>
		''' <param name="toParameters">To parameters.</param>
		Public Sub New(fromParameters As IList(Of ParameterExpression), toParameters As IList(Of ParameterExpression))
			Me.ParameterReplacements = New Dictionary(Of ParameterExpression, ParameterExpression)()

			Dim i = 0
			' Parameters pair up by position and stop at the shorter list, so any extra parameters
			' on either side are left unmapped.
			While i <> fromParameters.Count AndAlso i <> toParameters.Count
				' Add throws if the same from-parameter appears twice.
				Me.ParameterReplacements.Add(fromParameters(i), toParameters(i))
				i += 1
			End While
		End Sub
		''' <summary>
		''' Override to also visit parameters.
		''' </summary>
		''' <param name="node">The parameter <see cref="T:System.Linq.Expressions.Expression" /> to visit.</param>
		''' <returns>
		''' The modified <see cref="T:System.Linq.Expressions.Expression" /> if it or any subexpression is modified; otherwise, returns the original <see cref="T:System.Linq.Expressions.Expression" />.
		''' </returns>
		Protected Overrides Function VisitParameter(node As ParameterExpression) As Expression
			Dim replacement As ParameterExpression = Nothing
			' Matching is by reference, so only the same parameter instances are swapped; a
			' different parameter with the same name and type stays as it is.
			If Me.ParameterReplacements.TryGetValue(node, replacement) Then
				node = replacement
			End If
			' Unmapped parameters are returned unchanged.
			Return MyBase.VisitParameter(node)
		End Function
	End Class
End Namespace
