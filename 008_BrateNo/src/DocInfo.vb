' Holds one document's identifying and recording fields together with the name and ID of one of
' its instruments.
Namespace BrateNo
Public Class DocInfo
    Public Property DocID As Long
    Public Property DocNumber As String
    Public Property Book As String
    Public Property Page As String
    Public Property InstrumentID As Integer
    Public Property InstrumentName As String
    Public Property VolCert As String
End Class
End Namespace
