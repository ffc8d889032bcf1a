' Builds a statement string; operators can be added either as a delegate or as text.
Namespace BrateNo
Public Interface IBuilder
  Function BuildStatement() As String
  Sub AddOperator(ByVal operatorMethod As ABuilder.CreateDelegateOperator)
  Sub AddOperator(ByVal operatorMethod As String)
End Interface
End Namespace
