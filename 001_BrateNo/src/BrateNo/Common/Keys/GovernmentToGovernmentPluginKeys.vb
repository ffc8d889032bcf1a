Namespace BrateNo.Common.Keys
Public Module GovernmentToGovernmentPluginKeys
    'Action Keys
    Public Const ActionClearErrors = "ClearErrors"
    ''' <summary>
    ''' Only this action value carries the G2GeRecording prefix; the other action values are plain
    ''' names.
    ''' </summary>
    Public Const ActionRunFileCleanup = "G2GeRecordingActionRunFileCleanup"
    Public Const ActionSignIn = "SignIn"
    Public Const ActionTestPipeNotification = "TestPipeNotification"

    'Action Setting
    Public Const DaysToKeepFiles = "G2GeRecordingDaysToKeepFiles"
    Public Const ResponseFolder = "G2GeRecordingResponseFolder"
    Public Const ArchivedSubmissionFolder = "G2GeRecordingArchivedSubmissionFolder"
    Public Const SubmissionFolder = "G2GeRecordingSubmissionFolder"


    'Common Keys
    Public Const PluginKey = "VersionManagerPlugin.PluginInterface.Plugin"
    ''' <summary>
    ''' CustomerKey, ServerName, DatabaseName, NotificationAddress and InstanceName have the same
    ''' text as in MelriBexExportKeys.
    ''' </summary>
    Public Const CustomerKey = "CustomerKey"
    Public Const Errors = "MelriBexVersionManagerErrors"
    Public Const ServerName = "ServerName"
    Public Const DatabaseName = "DatabaseName"
    Public Const NotificationAddress = "NotificationAddress"
    Public Const InstanceName = "InstanceName" 'instance of the plugin

    'Event Log Settings
    Public Const EventSource = "G2G eRecording Plugin"
    ''' <summary>
    ''' EventLog names the Windows Application event log that entries from EventSource are written
    ''' under.
    ''' </summary>
    Public Const EventLog = "Application"

    'Table Constants
    Public Const ERecordingHostAddress = "eRecordingHostAddress"

    'Special Usernames
    Public Const G2GUsername = "G2G"

    ''' <summary>
    ''' This holds a fixed version string, not the name of a setting.
    ''' </summary>
    Public Const PriaVersionIdentifier = "2.4.1"

    'Table Constants
    Public Const G2GPackagePrefix = "G2G-"

End Module
End Namespace
