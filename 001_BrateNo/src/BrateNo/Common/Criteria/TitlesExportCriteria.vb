' Connection and file details for a titles export: server, destination directory, username and
' password, and the source file with its name; nothing here validates them.
Namespace BrateNo.Common.Criteria
    Public Class TitlesExportCriteria

#Region "Properties"

        Public Property Server As String
        Public Property DestinationDirectory As String
        Public Property Username As String
        Public Property Password As String
        Public Property SourceFile As String
        Public Property SourceFileName As String

#End Region

    End Class
End Namespace
