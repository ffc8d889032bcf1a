' Carries one recorded document's ids, sequence, document number, record time and instrument name,
' plus the Book, Page and VolCert text.
Namespace BrateNo
Public Class DocumentItems
    Public Property DocID As integer
    Public Property DocumentSequence As integer
    Public Property DocNumber As String
    Public Property RecordDateTime As Date
    Public Property InstrumentName As String
    Public Property Book As String
    Public Property Page As String
    Public Property VolCert As String
End Class
End Namespace
