' Stands in for the ExpEval library's mcCalc, the evaluator of fee formulas, file-number conditions,
' label calc() fields and boolean conditions. Evaluation is done by the served Flee package.
Imports System.Globalization
Imports Flee.PublicTypes

Namespace ExpEval

    ''' <summary>
    ''' Evaluates an arithmetic or logical expression given as text, the way Visual Basic reads it:
    ''' + - * / ^ and parentheses, comparisons (=, &lt;&gt;, &lt;, &gt;, &lt;=, &gt;=) and And/Or/Not
    ''' over True/False. Every number counts as a Double, so 7/2 is 3.5. A true result is -1 and a
    ''' false one 0, as VB converts Boolean to a number. Text that does not parse throws.
    ''' </summary>
    Public Class mcCalc

        Public Function evaluate(expression As String) As Double
            Dim context As New ExpressionContext()
            context.Options.IntegersAsDoubles = True
            context.Options.CaseSensitive = False
            context.Options.ParseCulture = CultureInfo.InvariantCulture
            context.Imports.AddType(GetType(Math))
            Dim result = context.CompileDynamic(expression).Evaluate()
            If TypeOf result Is Boolean Then
                Return If(CBool(result), -1.0R, 0.0R)
            End If
            Return Convert.ToDouble(result, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
