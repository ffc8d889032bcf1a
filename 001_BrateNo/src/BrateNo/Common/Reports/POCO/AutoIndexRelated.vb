' Holds an instrument, book and page; the constructor stores an empty string in place of each
' Nothing argument.
Namespace BrateNo.Common.Reports.POCO
Public Class AutoIndexRelated
    Property Instrument As String
    Property Book As String
    Property Page As String
    Public Sub New(newInstrument As String, newBook As String, newPage As String)
        Instrument = If(newInstrument, "")
        Book = If(newBook, "")
        Page = If(newPage, "")
    End Sub
End Class
End Namespace
