' Receipt, POA and Adjustment all equal 3, so they compare equal and cannot be told apart once
' stored.
Namespace BrateNo
Public Enum EventLogItemType
  [Receipt] = 3
  POA = 3
  Document = 2
  Marriage = 5
  Errors = 4
  Torrens = 6
  Title = 7
  ERecording = 8
  Adjustment = 3
End Enum
End Namespace
