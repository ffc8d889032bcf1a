' Prism pub/sub event whose payload is a GridExportToExcelTypes value for subscribers.
Namespace BrateNo.Common.Events

    Public Class ExportGridToExcel
        Inherits Prism.Events.PubSubEvent(Of Enums.GridExportToExcelTypes)
    End Class

End Namespace
