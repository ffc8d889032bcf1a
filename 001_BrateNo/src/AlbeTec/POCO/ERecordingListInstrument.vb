' Pairs an instrument id with its name for e-recording lists.
Namespace BrateNo.Common.POCO
Public Class ERecordingListInstrument
    Public Property InstrumentId As Integer
    Public Property InstrumentName As String
End Class
End Namespace
