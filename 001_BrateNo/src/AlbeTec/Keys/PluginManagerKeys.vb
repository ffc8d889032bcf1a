Namespace BrateNo.Common.Keys
Public Class PluginManagerKeys
    ''' <summary>
    ''' This is a Windows event source registered under the EventLog value. A new value is a
    ''' separate source.
    ''' </summary>
    Public Const EventSource As String = "Plugin Manager"
    Public Const EventLog As String = "Application"
    Public Const OnDemandUpdate As String = "ActionUpdatePlugins"
    Public Const LastUpdateCheck As String = "dps-LastUpdateCheck"
    ''' <summary>
    ''' These strings match the same-named BratenoAuditingPluginKeys values, so both classes name
    ''' the same keys.
    ''' </summary>
    Public Const NotificationAddress As String = "NotificationAddress"
    Public Const ServerName As String = "ServerName"
    Public Const DatabaseName As String = "DatabaseName"
    Public Const Errors As String = "PluginManagerErrors"
    Public Const InstanceName As String = "InstanceName"
    Public Const EnableLogging As String = "EnableLogging"
End Class
End Namespace
