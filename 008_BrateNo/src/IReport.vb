' Shows a report and exposes its System.Type as a settable property.
Namespace BrateNo
Public Interface IReport
  Sub Show()
  Property Type As Type
End Interface
End Namespace
