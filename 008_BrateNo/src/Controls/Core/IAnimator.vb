' Interpolates between two boxed values by a Single amount and returns the result as Object.
Namespace BrateNo.Controls.Core
Public Interface IAnimator
  Function ComputeValue(ByVal startValue As Object, ByVal endValue As Object, ByVal amount As Single) As Object
End Interface
End Namespace
