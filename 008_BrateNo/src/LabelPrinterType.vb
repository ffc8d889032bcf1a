' None 0, Primary 1, Secondary 2; Return is bracketed because it is a keyword.
Namespace BrateNo
Public Enum LabelPrinterType
  None = 0
  Primary = 1
  Secondary = 2
  [Return] = 3
End Enum
End Namespace
