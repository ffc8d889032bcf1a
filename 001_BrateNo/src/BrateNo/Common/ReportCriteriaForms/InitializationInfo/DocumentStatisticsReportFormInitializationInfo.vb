' Bundles a book label with four `StandardComboBoxItem` lists. Each list property starts as
' Nothing, so whoever builds an instance must assign every list it expects to read.
Imports BrateNo.Common.POCO.Lookups

Namespace BrateNo.Common.ReportCriteriaForms.InitializationInfo
Public Class DocumentStatisticsReportFormInitializationInfo

    Public Property BookLabel As String

    Public Property BookTypes As List(Of StandardComboBoxItem)

    Public Property Classes As List(Of StandardComboBoxItem)

    Public Property Departments As List(Of StandardComboBoxItem)

    Public Property InstrumentTypes As List(Of StandardComboBoxItem)

End Class
End Namespace
