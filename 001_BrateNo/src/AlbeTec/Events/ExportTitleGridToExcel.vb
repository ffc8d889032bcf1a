' Declares a Prism aggregator event whose subscribers receive one Integer payload.
Imports Microsoft.Practices.Prism.Events

Namespace BrateNo.Common.Events

    Public Class ExportTitleGridToExcel
        Inherits CompositePresentationEvent(Of Integer)

    End Class

End Namespace
