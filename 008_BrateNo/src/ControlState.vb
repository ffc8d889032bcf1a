' Combines a control's checked and enabled states; Disabled alone carries no check state.
Namespace BrateNo
Public Enum ControlState
  UncheckedDisabled
  CheckedDisabled
  Disabled
  Checked
  Unchecked
End Enum
End Namespace
