Namespace BrateNo.Common.Reports.POCO
''' <summary>
''' A row of the page mismatches report: a document whose page count differs from the number of
''' its page images.
''' </summary>
Public Class PageMismatchesReportItem
    Public Property DocNumber As String
    Public Property RecordDateTime As Date?
    Public Property InstrumentName As String
    Public Property Pages As Integer?
    Public Property ImagesCount As Integer
End Class
End Namespace
