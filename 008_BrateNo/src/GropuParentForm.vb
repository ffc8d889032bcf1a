' Contains interfaces for attaching to the groups.



Namespace BrateNo
''' <summary>
''' These are two contracts for group forms. Instrument-group forms must also refresh their enabled
''' state.
''' </summary>
Public Interface GroupParentForm
  Sub LoadGroups()
End Interface

Public Interface InstrumentGroupParentForm
  Sub LoadInstrumentGroups()
  Sub UpdateEnabledState()
End Interface
End Namespace
