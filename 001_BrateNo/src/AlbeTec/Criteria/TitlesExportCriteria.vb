' Holds server, login and file values for an export as plain strings; none is checked or defaulted
' here.
Namespace AlbeTec.Criteria
Public Class TitlesExportCriteria
    Public Property Server As String
    Public Property DestinationDirectory As String
    Public Property Username As String
    Public Property Password As String
    Public Property SourceFile As String
    Public Property SourceFileName As String
End Class
End Namespace
