' Exposes Book, Page and VolCert as strings, so the values need not be numeric.
Namespace BrateNo.Common.Interfaces
Public Interface IProtectedDocumentInstrument
    Property Book() As String
    Property Page() As String
    Property VolCert() As String
End Interface
End Namespace
