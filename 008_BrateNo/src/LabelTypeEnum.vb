' Numbers document, secondary document, return and stamp labels from 0 to 3.
Namespace BrateNo
Public Enum LabelTypeEnum
  DocumentLabel = 0
  DocumentLabelSecondary = 1
  [ReturnLabel] = 2
  StampLabel = 3
End Enum
End Namespace
