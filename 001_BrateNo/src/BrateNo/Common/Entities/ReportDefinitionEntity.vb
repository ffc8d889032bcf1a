' Logic-free holder of a report definition's id, name, description, integer type and layout text.
Namespace BrateNo.Common.Entities
Public Class ReportDefinitionEntity

    Public Property ReportDefinitionId As Integer
    Public Property Name As String
    Public Property Description As String
    Public Property ReportType As Integer
    Public Property LayoutData As String
End Class
End Namespace
