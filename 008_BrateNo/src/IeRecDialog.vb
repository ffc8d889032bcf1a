' Dialog contract whose Closing event and ShowDialog callback both take the dialog ByRef, so the
' receiver can reassign the caller's variable; DialogStatus reports the outcome.
Namespace BrateNo
Public Interface IeRecDialog
  Event Closing(ByRef dlg As IeRecDialog)
  ReadOnly Property DialogStatus As eRecDialogStatus
  Sub ShowDialog(ByVal width As Integer, ByVal height As Integer, ByRef callback As Action(Of IeRecDialog))
End Interface
End Namespace
