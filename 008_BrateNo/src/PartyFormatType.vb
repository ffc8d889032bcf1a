' Party formats start at 1, so zero names no format; Other is 4.
Namespace BrateNo
Public Enum PartyFormatType
  eRecorded = 1
  Document = 2
  MarriageLicesne = 3
  Other = 4
End Enum
End Namespace
