Namespace BrateNo
' Used to set the style of stamp rendering
Public Enum StampRenderStyle
  ' Print a stamp with normal default fore and background colors
  Normal = 0
  ' Print a stamp with the "current" recently used selected colors
  Current = 1
  ' Print a stamp with the previously used colors
  Previous = 2
End Enum
End Namespace
