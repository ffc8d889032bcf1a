' Carries the labels, lookup lists and feature flags that a fee and reception report criteria form
' reads when it opens, plus the settings for its legals subreport; it only holds values and does
' no work of its own.
Namespace BrateNo.Common.ReportCriteriaForms.InitializationInfo
    Public Class FeeAndReceptionReportFormInitializationInfo
        Public Property AssessorTabLabel As String
        Public Property AuthorizedToViewRestrictedDocuments As Boolean
        Public Property BookLabel As String
        ''' <summary>
        ''' The lookup lists are not created here, so each stays Nothing until the caller assigns
        ''' it.
        ''' </summary>
        Public Property BookTypes As List(Of POCO.Lookups.StandardComboBoxItem)
        Public Property Classes As List(Of POCO.Lookups.StandardComboBoxItem)
        Public Property CountyName As String
        Public Property Customers As List(Of POCO.Lookups.StandardComboBoxItem)
        Public Departments As List(Of POCO.Lookups.StandardComboBoxItem)
        Public Property Disclaimer As String
        Public Property InstrumentTypes As List(Of POCO.Lookups.StandardComboBoxItem)
        Public Property IsLicensedForExtendedFieldsModule As Boolean
        Public Property LegalsSubreportInitializationInfo As Reports.InitializationInfo.FeeAndReceptionLegalsSubreportInitializationInfo
        Public Property PageLabel As String
        Public Property ShowVolumeCert As Boolean
        Public Property UseLongTimeFormat As Boolean
        Public Property UseMetesAndBounds As Boolean
    End Class
End Namespace
