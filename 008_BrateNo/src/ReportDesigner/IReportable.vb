Namespace BrateNo.ReportDesigner
''' <summary>
''' A report data source of the report designer: the field names it offers and its child reports.
''' </summary>
Public Interface IReportable
    ReadOnly Property Fieldnames As List(Of String)
    ReadOnly Property ChildReports As Dictionary(Of String, IReportable)
End Interface
End Namespace
