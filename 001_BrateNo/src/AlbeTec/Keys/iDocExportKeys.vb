' Collects the string keys for an export component: settings such as file path, filter, FTP
' details, schedule, server and database names, last-export timestamps, action names, and an event
' source and log name. Most values carry an iDocExport prefix, but several are bare words.
Namespace AlbeTec.Keys
Public Module iDocExportKeys
    Public Const ArchiveSegmentSize As String = "ArchiveSegmentSize"
    Public Const DebugMode As String = "iDocExportDebugMode"
    Public Const ExportInterval As String = "ExportInterval"

    Public Const Errors As String = "iDocExportErrors"

    Public Const FTPTransferType As String = "iDocExportFTPTransferType"
    Public Const FTPPort As String = "iDocExportFTPPort"

    ''' <summary>
    ''' These four values are bare words with no iDocExport prefix, unlike the file and FTP keys.
    ''' </summary>
    Public Const ServerName As String = "ServerName"
    Public Const DatabaseName As String = "DatabaseName"
    Public Const NotificationAddress As String = "NotificationAddress"
    Public Const InstanceName As String = "InstanceName"

    Public Const FilePath As String = "iDocExportFilePath"
    Public Const Filter As String = "iDocExportFilter"

    Public Const FTPAddress As String = "iDocExportFTPAddress"
    Public Const FTPUserID As String = "iDocExportFTPUserId"
    Public Const FTPPassword As String = "iDocExportFTPPassword"
    Public Const FTPRemotePath As String = "iDocExportFTPRemotePath"

    ''' <summary>
    ''' The constant names say Export, while the values say iDocSync; lookups go by the values.
    ''' </summary>
    Public Const LastExportDateTime As String = "LastiDocSyncExportDateTime"
    Public Const LastHIExportDateTime As String = "LastHIiDocSyncExportDateTime"

    ''' <summary>
    ''' Written like a dotted type path ending in Plugin, but it is still only a key string.
    ''' </summary>
    Public Const PluginKey As String = "iDocExportPlugin.PluginInterface.Plugin"

    Public Const ScheduledExportStartTime As String = "ScheduledExportStartTime"
    Public Const ScheduledExportStopTime As String = "ScheduledExportStopTime"

    Public Const Sync As String = "iDocExportSyncParameter"

    Public Const CustomerKey As String = "CustomerKey"
    Public Const CustomerID As String = "CustomerID"

    ''' <summary>
    ''' The Action values name operations rather than settings; the refresh and update actions use
    ''' different words in both name and value.
    ''' </summary>
    Public Const ActionRefreshSyncDateTime As String = "RefreshLastiDocExportDateTime"
    Public Const ActionClearErrors As String = "ClearErrors"
    Public Const ActionSignIn As String = "SignIn"
    Public Const ActionTestPipeNotification As String = "TestPipeNotification"
    Public Const ActionExportLocally As String = "ExportLocal"
    Public Const ActionExportFTP As String = "ExportFTP"
    Public Const ActionLoadHistoricalIndex As String = "LoadHistoricalIndex"
    Public Const ActionUpdateLastSyncDateTime As String = "UpdateLastiDocExportDateTime"

    ''' <summary>
    ''' The value Application matches the name of the standard Windows application event log.
    ''' </summary>
    Public Const EventSource As String = "iDoc Export Plugin"
    Public Const EventLog As String = "Application"

    Public Const BrateNoUser As String = "BrateNoUser"

End Module
End Namespace
