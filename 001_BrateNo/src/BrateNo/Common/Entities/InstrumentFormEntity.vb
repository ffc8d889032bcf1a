' Links an instrument by id to a report definition by id.
Imports BrateNo.Common.Entities

Namespace BrateNo.Common.Entities
    Public Class InstrumentFormEntity
        Public Property InstrumentId As Integer
        Public Property ReportDefinitionId As Integer
    End Class
End Namespace
