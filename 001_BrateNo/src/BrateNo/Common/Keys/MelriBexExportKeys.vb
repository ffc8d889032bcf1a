' Holds two modules of string constants. DocumentAPISearchKeys has six uppercase search field
' tokens. MelriBexExportKeys has the export settings, table values, action names and event log
' names, and most of its texts start with MelriBexExport. Every value is a Const, so its text is
' copied into the calling code when that code is built, and a changed value reaches callers only
' once they are rebuilt. VB module members can be used without the module name, so any name shared
' by two modules in this namespace must be qualified.
Namespace BrateNo.Common.Keys
''' <summary>
''' AssessorNumber here is ASSESSOR, while AutoIndexFieldKeys.AssessorNumber is assessor, so an
''' unqualified AssessorNumber is ambiguous and the module name decides which text is used.
''' </summary>
Public Module DocumentAPISearchKeys
    Public Const DocumentId = "DOCID"
    Public Const DocumentNumber = "DOCNUMBER"
    Public Const FileNumber = "FILENUMBER"
    ''' <summary>
    ''' The text is just INSTRUMENT, not the member name, so any hand-written search field must use
    ''' INSTRUMENT.
    ''' </summary>
    Public Const InstrumentCode = "INSTRUMENT"
    Public Const RecordingDate = "RECORDINGDATE"
    Public Const AssessorNumber = "ASSESSOR"
End Module

''' <summary>
''' There are settings for up to five recipients, each using the same eleven keys with a numeric
''' suffix. For example, recipient 3's port is read from MelriBexExportFTPPort3.
''' </summary>
Public Module MelriBexExportKeys
    'Action Settings
    Public Const ArchiveSegmentSize = "ArchiveSegmentSize"
    ''' <summary>
    ''' ArchiveSegmentSize and ExportInterval have no prefix in their texts, but this setting's text
    ''' starts with MelriBexExport.
    ''' </summary>
    Public Const DebugMode = "MelriBexExportDebugMode"
    Public Const ExportInterval = "ExportInterval"
    ''' <summary>
    ''' GovernmentToGovernmentPluginKeys.Errors has the different text MelriBexVersionManagerErrors,
    ''' so the two same-named members point at separate settings.
    ''' </summary>
    Public Const Errors = "MelriBexExportErrors"

    'Intended Recipient 1
    Public Const FTPRecipient1 = "MelriBexExportFTPRecipient1"
    ''' <summary>
    ''' Each recipient block lists its eleven keys in the same order, and the suffix is the only
    ''' difference between blocks.
    ''' </summary>
    Public Const FTPTransferType1 = "MelriBexExportFTPTransferType1"
    Public Const FTPPort1 = "MelriBexExportFTPPort1"
    Public Const FilePath1 = "MelriBexExportFilePath1"
    Public Const Filter1 = "MelriBexExportFilter1"
    Public Const FTPAddress1 = "MelriBexExportFTPAddress1"
    ''' <summary>
    ''' The member says UserID but the text says UserId, so a key built as "MelriBexExportFTPUserId"
    ''' &amp; n matches FTPUserIDn, while one built from the member name does not.
    ''' </summary>
    Public Const FTPUserID1 = "MelriBexExportFTPUserId1"
    Public Const FTPPassword1 = "MelriBexExportFTPPassword1"
    Public Const FTPRemotePath1 = "MelriBexExportFTPRemotePath1"
    ''' <summary>
    ''' The text uses SSHKey rather than the member name, so recipient 1's key is
    ''' MelriBexExportSSHKey1.
    ''' </summary>
    Public Const PrivateKeyFile1 = "MelriBexExportSSHKey1"
    Public Const Enabled1 = "MelriBexExportEnabled1"

    'Intended Recipient 2
    Public Const FTPRecipient2 = "MelriBexExportFTPRecipient2"
    ''' <summary>
    ''' Recipient 2 repeats recipient 1's block with the suffix 2. A sixth recipient would need all
    ''' eleven constants added by hand with the suffix 6.
    ''' </summary>
    Public Const FTPTransferType2 = "MelriBexExportFTPTransferType2"
    Public Const FTPPort2 = "MelriBexExportFTPPort2"
    Public Const FilePath2 = "MelriBexExportFilePath2"
    Public Const Filter2 = "MelriBexExportFilter2"
    Public Const FTPAddress2 = "MelriBexExportFTPAddress2"
    Public Const FTPUserID2 = "MelriBexExportFTPUserId2"
    Public Const FTPPassword2 = "MelriBexExportFTPPassword2"
    Public Const FTPRemotePath2 = "MelriBexExportFTPRemotePath2"
    Public Const PrivateKeyFile2 = "MelriBexExportSSHKey2"
    Public Const Enabled2 = "MelriBexExportEnabled2"

    'Intended Recipient 3
    Public Const FTPRecipient3 = "MelriBexExportFTPRecipient3"
    Public Const FTPTransferType3 = "MelriBexExportFTPTransferType3"
    Public Const FTPPort3 = "MelriBexExportFTPPort3"
    Public Const FilePath3 = "MelriBexExportFilePath3"
    Public Const Filter3 = "MelriBexExportFilter3"
    Public Const FTPAddress3 = "MelriBexExportFTPAddress3"
    Public Const FTPUserID3 = "MelriBexExportFTPUserId3"
    Public Const FTPPassword3 = "MelriBexExportFTPPassword3"
    Public Const FTPRemotePath3 = "MelriBexExportFTPRemotePath3"
    Public Const PrivateKeyFile3 = "MelriBexExportSSHKey3"
    Public Const Enabled3 = "MelriBexExportEnabled3"

    'Intended Recipient 4
    Public Const FTPRecipient4 = "MelriBexExportFTPRecipient4"
    ''' <summary>
    ''' For recipient 4, the SSH key setting is MelriBexExportSSHKey4 and the user key is
    ''' MelriBexExportFTPUserId4.
    ''' </summary>
    Public Const FTPTransferType4 = "MelriBexExportFTPTransferType4"
    Public Const FTPPort4 = "MelriBexExportFTPPort4"
    Public Const FilePath4 = "MelriBexExportFilePath4"
    Public Const Filter4 = "MelriBexExportFilter4"
    Public Const FTPAddress4 = "MelriBexExportFTPAddress4"
    Public Const FTPUserID4 = "MelriBexExportFTPUserId4"
    Public Const FTPPassword4 = "MelriBexExportFTPPassword4"
    Public Const FTPRemotePath4 = "MelriBexExportFTPRemotePath4"
    Public Const PrivateKeyFile4 = "MelriBexExportSSHKey4"
    Public Const Enabled4 = "MelriBexExportEnabled4"

    'Intended Recipient 5
    Public Const FTPRecipient5 = "MelriBexExportFTPRecipient5"
    ''' <summary>
    ''' Recipient 5 is the last block, and every text in it ends in 5.
    ''' </summary>
    Public Const FTPTransferType5 = "MelriBexExportFTPTransferType5"
    Public Const FTPPort5 = "MelriBexExportFTPPort5"
    Public Const FilePath5 = "MelriBexExportFilePath5"
    Public Const Filter5 = "MelriBexExportFilter5"
    Public Const FTPAddress5 = "MelriBexExportFTPAddress5"
    Public Const FTPUserID5 = "MelriBexExportFTPUserId5"
    Public Const FTPPassword5 = "MelriBexExportFTPPassword5"
    Public Const FTPRemotePath5 = "MelriBexExportFTPRemotePath5"
    Public Const PrivateKeyFile5 = "MelriBexExportSSHKey5"
    Public Const Enabled5 = "MelriBexExportEnabled5"

    'Table Constants
    Public Const Sync = "MelriBexExportSyncParameter"
    ''' <summary>
    ''' ServerName through InstanceName have no prefix and repeat the
    ''' GovernmentToGovernmentPluginKeys members of the same names, so unqualified use of these
    ''' names is ambiguous.
    ''' </summary>
    Public Const ServerName = "ServerName"
    Public Const DatabaseName = "DatabaseName"
    Public Const NotificationAddress = "NotificationAddress"
    Public Const InstanceName = "InstanceName"
    ''' <summary>
    ''' The action texts RefreshLastMelriBexExportDateTime and UpdateLastMelriBexExportDateTime
    ''' contain this key's text, and changing this value leaves them as they are.
    ''' </summary>
    Public Const LastMelriBexExportDateTime = "LastMelriBexExportDateTime"
    Public Const PluginKey = "MelriBexExportPlugin.PluginInterface.Plugin"
    ''' <summary>
    ''' The start and stop times are separate keys, so each one is stored on its own.
    ''' </summary>
    Public Const ScheduledExportStartTime = "ScheduledExportStartTime"
    Public Const ScheduledExportStopTime = "ScheduledExportStopTime"
    ''' <summary>
    ''' CustomerKey and CustomerID are distinct texts, and CustomerKey also matches the G2G module's
    ''' CustomerKey.
    ''' </summary>
    Public Const CustomerKey = "CustomerKey"
    Public Const CustomerID = "CustomerID"

    'Action Keys
    Public Const ActionRefreshSyncDateTime = "RefreshLastMelriBexExportDateTime"
    ''' <summary>
    ''' ClearErrors, SignIn and TestPipeNotification are the same texts as the G2G module's action
    ''' keys, so the text alone cannot tell which module's constant it came from.
    ''' </summary>
    Public Const ActionClearErrors = "ClearErrors"
    Public Const ActionSignIn = "SignIn"
    Public Const ActionTestPipeNotification = "TestPipeNotification"
    ''' <summary>
    ''' ExportLocal and ExportFTP are the two export action texts, and they have no plugin prefix.
    ''' </summary>
    Public Const ActionExportLocally = "ExportLocal"
    Public Const ActionExportFTP = "ExportFTP"
    Public Const ActionUpdateLastSyncDateTime = "UpdateLastMelriBexExportDateTime"

    'Event Log Settings
    Public Const EventSource = "MelriBex Export Plugin"
    ''' <summary>
    ''' Application names the standard Windows Application event log, which the G2G module also
    ''' names.
    ''' </summary>
    Public Const EventLog = "Application"

    'Special Usernames
    Public Const BrateNoUser = "BrateNoUser"
End Module
End Namespace
