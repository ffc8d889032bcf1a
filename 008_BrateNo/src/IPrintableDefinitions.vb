' Contract for a set of label definitions. Callers add LabelContractControl definitions, save or
' reset them, and set the printer by name. SelectingPrinter carries a string in its event
' arguments.
Namespace BrateNo
Public Interface IPrintableDefinitions
  Event SelectingPrinter As EventHandler(Of Utilities.Contracts.TypeEventArgs(Of String))
  Sub SaveDefinitions()
  Sub ResetDefinitions()
  Sub AddDefinitions(ByVal definition As LabelContractControl)
  Sub SetPrinterName(ByVal priterName As String)
  Function GetUserDefinedControls() As IEnumerable(Of Object)
End Interface
End Namespace
