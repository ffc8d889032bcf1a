Namespace BrateNo
''' <summary>
''' Condition for textboxes and ScannedImages.  This will always be False.
''' </summary>
''' <remarks></remarks>
Public Class AlwaysFalseCondition
    Implements ICondition
    Private _expression As String = String.Empty
    ''' <summary>
    ''' Always returns False whatever Expression holds; the expression is only kept for reading
    ''' back.
    ''' </summary>
    Public Function Evaluate() As Boolean Implements ICondition.Evaluate
        Return False
    End Function

    Public Property Expression() As String Implements ICondition.Expression
        Set(ByVal value As String)
            _expression = value
        End Set
        Get
            Return _expression
        End Get
    End Property
End Class
End Namespace
