' Declares only Start; nothing here lets a caller read or stop progress.
Namespace BrateNo
Public Interface IProgressableReadOnly
  Sub Start()
End Interface
End Namespace
