' Associates an instrument with a report definition and its report type.
Namespace AlbeTec.POCO
Partial Public Class InstrumentForm
    Public Property InstrumentId As Integer
    Public Property ReportDefinitionId As Integer
    Public Property ReportyType As Enums.ReportTypes
End Class
End Namespace
