' Pairs an expression string with Evaluate, which returns whether the condition holds.
Namespace BrateNo
' Contract condition rules.
Public Interface ICondition
  Property Expression As String
  Function Evaluate() As Boolean
End Interface
End Namespace
