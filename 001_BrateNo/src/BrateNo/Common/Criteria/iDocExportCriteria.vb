' Holds settings for one document export run: the local target folder, FTP connection details,
' which documents to pick, and archive and logging options.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Criteria
Public Class iDocExportCriteria
    Property BaseExportFolder As String
    Property FilterOption As iDocExportFilterOptions
    Property FTPExport As Boolean
    Property FTPHost As String
    Property FTPPassword As String
    Property FTPPort As Integer
    Property FTPTransferMode As FTPTransferMode
    Property FTPUsername As String
    Property FTPRetryCount As Integer
    Property IntanceName As String
    ''' <summary>
    ''' Nullable, so Nothing can stand for no earlier sync time rather than a default date.
    ''' </summary>
    Property LastSyncDateTime As DateTime?
    Property LocalExport As Boolean
    Property RemoteFTPPath As String

    'json options
    Property SubsetToExport As String
    Property EnableLogging As Boolean
    Property ArchiveSegmentSize As Integer
    Property DebugMode As Boolean

    'ptr
    Property BatchId As Integer
End Class
End Namespace
