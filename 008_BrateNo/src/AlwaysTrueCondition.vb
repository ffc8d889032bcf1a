Namespace BrateNo
''' <summary>
''' Default Condition for textboxes and ScannedImages.  This will always be True for items not included in the DocIndexConditional.xml
''' file.
''' </summary>
''' <remarks></remarks>
Public Class AlwaysTrueCondition
    Implements ICondition
    Private _expression As String = String.Empty
    ''' <summary>
    ''' Always returns True whatever Expression holds. LabelContract.Condition hands out this class
    ''' when no condition was set.
    ''' </summary>
    Public Function Evaluate() As Boolean Implements ICondition.Evaluate
        Return True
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
