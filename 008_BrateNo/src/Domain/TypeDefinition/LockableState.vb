' Lock is 1 and Unlock is 2, so a zero value names neither state.
Namespace BrateNo.Domain.TypeDefinition
Public Enum LockableState
  Lock = 1
  Unlock = 2
End Enum
End Namespace
