' Sets form control behaviour: Normal (the zero default), Disabled or ReadOnly.
Namespace BrateNo
Public Enum FormControlStates
  Normal = 0
  Disabled = 1
  [ReadOnly] = 2
End Enum
End Namespace
