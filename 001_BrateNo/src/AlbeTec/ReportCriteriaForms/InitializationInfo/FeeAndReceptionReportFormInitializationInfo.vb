' Carries what a fee and reception report form needs to set itself up: labels, county name,
' disclaimer, combo box lookup lists, permission and licensing flags, display switches, and setup
' data for the legals subreport.
Namespace AlbeTec.ReportCriteriaForms.InitializationInfo
Public Class FeeAndReceptionReportFormInitializationInfo

    Public Property AssessorTabLabel As String
    Public Property AuthorizedToViewRestrictedDocuments As Boolean
    Public Property BookLabel As String
    ''' <summary>
    ''' Nothing initializes the lists here, so each starts as Nothing until a caller assigns it.
    ''' </summary>
    Public Property BookTypes As List(Of POCO.Lookups.StandardComboBoxItem)
    Public Property Classes As List(Of POCO.Lookups.StandardComboBoxItem)
    Public Property CountyName As String
    Public Property Customers As List(Of POCO.Lookups.StandardComboBoxItem)
    ''' <summary>
    ''' Departments is a public field, not a property, unlike the other members.
    ''' </summary>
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
