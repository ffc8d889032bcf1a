' Generic over T: FindRange returns a List of T for start through end, and Range holds one.
Namespace BrateNo
Public Interface IRangeType(Of T)
  Function FindRange(ByVal start As T, ByVal [end] As T) As List(Of T)
  Property Range As List(Of T)
End Interface
End Namespace
