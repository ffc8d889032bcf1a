' Holds the display settings for the legals subreport, made up of three optional custom labels
' with their show switches and two flags that choose the legal description style.
Namespace AlbeTec.Reports.InitializationInfo
Public Class FeeAndReceptionLegalsSubreportInitializationInfo
    Public Property CustomLabel1 As String
    Public Property CustomLabel2 As String
    Public Property CustomLabel3 As String
    Public Property LegalSubdivisionOnly As Boolean
    Public Property ShowCustomLabel1 As Boolean
    Public Property ShowCustomLabel2 As Boolean
    Public Property ShowCustomLabel3 As Boolean
    Public Property UseSectionTownshipRange As Boolean
End Class
End Namespace
