' Lets a form name the controls to lock and switch them between LockableState values.
Namespace BrateNo.Domain

Public Interface ILockable
  Function ControlsToLock() As List(Of System.Windows.Forms.Control)
  Sub ChangeState(ByVal state As TypeDefinition.LockableState)
End Interface
End Namespace
