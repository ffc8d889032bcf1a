' Evaluates a stored text expression as a true/false condition by compiling it with the Flee
' expression library, and treats a missing expression as true. A second method answers the same
' question through a numeric evaluator instead, where any non-zero result counts as true.
Imports BrateNo
Imports Flee.PublicTypes
Namespace BrateNo
Public Class BooleanCondition
    Implements ICondition
    Private _expression As String

    Public Property Expression() As String Implements ICondition.Expression
        Set(ByVal value As String)
            _expression = value
        End Set
        Get
            Return _expression
        End Get
    End Property

    ''' <summary>
    ''' Evaluate the true/false condition for a tag/scan
    ''' </summary>
    ''' <returns>Result of boolean equation</returns>
    ''' <remarks></remarks>
    Public Function Evaluate() As Boolean Implements ICondition.Evaluate
        ' An unset or empty expression means no restriction, so it gives the same answer as the
        ' default always-true condition.
        If String.IsNullOrEmpty(_expression) Then
            Return True
        End If

        Dim m_context As ExpressionContext
        Dim booleanExpression As IGenericExpression(Of Boolean)
        Dim evaluatedExpression As Boolean = True

        ' A new context is built and the expression compiled again on every call, so nothing is
        ' cached between evaluations; only compile errors are caught and turned into False.
        Try
            m_context = New ExpressionContext
            booleanExpression = m_context.CompileGeneric(Of Boolean)(_expression)

            evaluatedExpression = booleanExpression.Evaluate

        Catch ex As ExpressionCompileException
            evaluatedExpression = False
        End Try

        Return evaluatedExpression
    End Function


    Public Function EvaluateAlternate() As Boolean
        Dim mcCalc As New ExpEval.mcCalc
        If String.IsNullOrEmpty(_expression) Then
            Return True
        Else
            Return (Not mcCalc.evaluate(_expression) = 0)
        End If
    End Function

End Class
End Namespace
