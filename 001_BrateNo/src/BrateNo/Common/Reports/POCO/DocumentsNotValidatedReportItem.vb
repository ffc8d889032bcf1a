' One report row per document; RecordDateTime is nullable, so a row may have no record time.
Namespace BrateNo.Common.Reports.POCO
    Public Class DocumentsNotValidatedReportItem
        Public Property RecordDateTime As DateTime?
        Public Property DocNumber As String
        Public Property InstrumentName As String
    End Class
End Namespace
