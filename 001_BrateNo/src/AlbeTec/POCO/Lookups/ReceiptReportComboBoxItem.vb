' Describes one report choice: its name, path, optional definition ID and output format.
Namespace AlbeTec.POCO.Lookups
    Public Class ReceiptReportComboBoxItem
        Public Property ReportName As String
        Public Property ReportPath As String
        Public Property ReportDefinitionID As Integer?
        Public Property ReportFormat As Enums.ReportFormats
    End Class
End Namespace
