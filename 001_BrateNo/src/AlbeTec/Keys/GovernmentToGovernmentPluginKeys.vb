' String constants for a G2G eRecording plugin. They cover action names, setting keys for folders,
' file retention and connection details, and the Windows event log source and log name. Fixed
' values such as a version identifier and a package prefix are included too.
Namespace AlbeTec.Keys
Public Module GovernmentToGovernmentPluginKeys
	''' <summary>
	''' Action names mix plain words such as "SignIn" with prefixed ones such as
	''' "G2GeRecordingActionRunFileCleanup", so compare each string exactly.
	''' </summary>
	Public Const ActionClearErrors As String = "ClearErrors"
	Public Const ActionRunFileCleanup As String = "G2GeRecordingActionRunFileCleanup"
	Public Const ActionSignIn As String = "SignIn"
    Public Const ActionTestPipeNotification As String = "TestPipeNotification"
    Public Const DaysToKeepFiles As String = "G2GeRecordingDaysToKeepFiles"
    Public Const ResponseFolder As String = "G2GeRecordingResponseFolder"
    Public Const ArchivedSubmissionFolder As String = "G2GeRecordingArchivedSubmissionFolder"
    Public Const SubmissionFolder As String = "G2GeRecordingSubmissionFolder"
    Public Const PluginKey As String = "VersionManagerPlugin.PluginInterface.Plugin"
	Public Const CustomerKey As String = "CustomerKey"
	Public Const Errors As String = "MelriBexVersionManagerErrors"
	Public Const ServerName As String = "ServerName"
	Public Const DatabaseName As String = "DatabaseName"
	Public Const NotificationAddress As String = "NotificationAddress"
	Public Const InstanceName As String = "InstanceName"
    Public Const EventSource As String = "G2G eRecording Plugin"
    Public Const EventLog As String = "Application"
    Public Const ERecordingHostAddress As String = "eRecordingHostAddress"
    Public Const G2GUsername As String = "G2G"
    Public Const G2GPassword As String = "<G2G_PASSWORD>"
    ''' <summary>
    ''' These two constants have no As clause, so each takes its type from its string literal.
    ''' </summary>
    Public Const PriaVersionIdentifier = "2.4.1"
    Public Const G2GPackagePrefix = "G2G-"
End Module
End Namespace
