' Holds string constants naming the auditing plugin's database, actions, settings, archive folder
' and event log entries. Because they are Const values, the compiler copies each string into every
' caller, so a changed value only reaches callers that are rebuilt.
Namespace BrateNo.Common.Keys
Public Class BratenoAuditingPluginKeys
    Public Const AuditingDatabaseName As String = "Brateno_auditing"
    Public Const ActionOnDemandArchive As String = "OnDemandArchive"
    Public Const ActionUpdateInterval As String = "ChangeInterval"
    ''' <summary>
    ''' The archive and schedule keys carry a BratenoAuditing prefix, while plain names such as
    ''' CustomerKey and ServerName have none.
    ''' </summary>
    Public Const ArchiveInterval As String = "BratenoAuditingArchiveInterval"
    Public Const ArchivePath As String = "AuditingArchives"
    Public Const CustomerKey As String = "CustomerKey"
    Public Const DatabaseName As String = "DatabaseName"
    ''' <summary>
    ''' The Errors and EventSource values spell the name as BrateNo while the other values use
    ''' Brateno. Keep each string exactly as it stands.
    ''' </summary>
    Public Const Errors As String = "BrateNoAuditingErrors"
    Public Const EventSource As String = "BrateNo Auditing Plugin"
    Public Const EventLog As String = "Application"
    Public Const InstanceName As String = "InstanceName"
    Public Const LastArchiveDate As String = "BratenoAuditingLastArchiveDate"
    Public Const NextArchiveDate As String = "BratenoAuditingNextArchiveDate"
    Public Const NextArchiveRange As String = "BratenoAuditingNextArchiveRange"
    Public Const NotificationAddress As String = "NotificationAddress"
    ''' <summary>
    ''' PluginKey is a dotted type-style name, unlike the single-word keys around it.
    ''' </summary>
    Public Const PluginKey As String = "AuditingMaintenancePlugin.PluginInterface.Plugin"
    Public Const ServerName As String = "ServerName"
End Class
End Namespace
