' Holds the settings for an export as plain properties: where to write locally, FTP connection and
' retry details, logging and debug switches, and segment size.
Namespace AlbeTec.Criteria
    Public Class iDocExportCriteria
        Public Property BaseExportFolder As String
        Public Property FilterOption As Enums.iDocExportFilterOptions
        Public Property FTPExport As Boolean
        Public Property FTPHost As String
        Public Property FTPPassword As String
        ''' <summary>
        ''' Integer properties such as the port, retry count and segment size are 0 unless they are
        ''' set.
        ''' </summary>
        Public Property FTPPort As Integer
        Public Property FTPTransferMode As Enums.FTPTransferMode
        Public Property FTPUsername As String
        Public Property FTPRetryCount As Integer
        Public Property IntanceName As String
        ''' <summary>
        ''' Nullable, so it stays Nothing when no earlier sync time is supplied.
        ''' </summary>
        Public Property LastSyncDateTime As DateTime?
        Public Property LocalExport As Boolean
        Public Property RemoteFTPPath As String
        Public Property SubsetToExport As String
        Public Property EnableLogging As Boolean
        Public Property ArchiveSegmentSize As Integer
        Public Property DebugMode As Boolean
    End Class
End Namespace
