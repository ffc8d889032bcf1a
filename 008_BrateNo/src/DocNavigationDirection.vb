Namespace BrateNo
''' <summary>
''' Used to describe the type of document navigation
''' </summary>
''' <remarks></remarks>
Public Enum DocNavigationDirection
  ''' <summary>
  ''' First is 0. [Next] is bracketed because Next is a VB keyword.
  ''' </summary>
  First
  Previous
  [Next]
  Last
End Enum
End Namespace
