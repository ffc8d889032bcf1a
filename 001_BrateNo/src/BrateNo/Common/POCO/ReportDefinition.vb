' Pairs a report definition's ID with its name, with no behavior.
Namespace BrateNo.Common.POCO
    Public Class ReportDefinition
        Public Property ReportDefinitionID As Integer
        Public Property ReportName As String

    End Class
End Namespace
