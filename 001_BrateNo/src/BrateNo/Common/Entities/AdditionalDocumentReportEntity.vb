' Links an instrument to a report definition by ID and also carries the related definition entity.
Namespace BrateNo.Common.Entities
Public Class AdditionalDocumentReportEntity
    Public Property AdditionalDocumentReportId As Integer
    Public Property InstrumentId As Integer
    Public Property ReportDefinitionID As Integer
    Public Property ReportDefinitionEntity As ReportDefinitionEntity
End Class
End Namespace
