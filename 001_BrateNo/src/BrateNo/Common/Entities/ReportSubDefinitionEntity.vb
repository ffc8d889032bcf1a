' Logic-free holder of a sub-definition's id, parent definition id, name and layout text.
Namespace BrateNo.Common.Entities
Public Class ReportSubDefinitionEntity

    Public Property ReportSubDefinitionID As Integer
    Public Property ReportDefinitionID As Integer
    Public Property Name As String
    Public Property LayoutData As String
End Class
End Namespace
