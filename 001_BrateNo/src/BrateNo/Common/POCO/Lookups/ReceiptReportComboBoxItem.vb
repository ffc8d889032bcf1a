' Data holder pairing a report's name and path with an optional definition ID and a ReportFormats
' value.
Namespace BrateNo.Common.POCO.Lookups
Public Class ReceiptReportComboBoxItem
    Public Property ReportName As String
    Public Property ReportPath As String
    Public Property ReportDefinitionID As Integer?
    Public Property ReportFormat As BrateNo.Common.Enums.ReportFormats
End Class
End Namespace
