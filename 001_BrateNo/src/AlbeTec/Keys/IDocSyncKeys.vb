' String keys for an iDoc sync plugin. They cover on-demand and refresh action names, settings for
' the sync schedule, filter, notifications and last-sync times, and the event log identifiers.
Namespace AlbeTec.Keys
Public Module IDocSyncKeys
    Public Const ACTION_IDOC_SYNC As String = "OnDemandiDocSync"
	Public Const ACTION_REFRESH_LAST_SYNC As String = "RefreshSyncTimes"
	Public Const ACTION_UPDATE_LAST_SYNC As String = "UpdateLastiDocSyncTimes"
	Public Const ACTION_UPDATE_LAST_HI As String = "UpdateLastHISyncTimes"

	Public Const SERVICE_ADDRESS As String = "iDocSyncServiceAddress"
	Public Const FILTER As String = "iDocSyncFilter"
	Public Const SYNC_START_TIME As String = "iDocSyncStartTime"
	Public Const SYNC_STOP_TIME As String = "iDocSyncStopTime"
	Public Const SYNC_INTERVAL As String = "iDocSyncInterval"
	Public Const LAST_SYNC_DATE_TIME As String = "iDocSyncLastSyncDateTime"
	Public Const LAST_HI_SYNC_DATE_TIME As String = "iDocSyncLastHISyncDateTime"
	Public Const NOTIFICATION_ADDRESS As String = "iDocSyncNotificationAddress"
	Public Const ERRORS As String = "iDocSyncErrors"

    ''' <summary>
    ''' DATABASE_NAME and SERVER_NAME hold the same strings as the DatabaseName and ServerName keys
    ''' in GovernmentToGovernmentPluginKeys.
    ''' </summary>
    Public Const DATABASE_NAME As String = "DatabaseName"
	Public Const SERVER_NAME As String = "ServerName"
    Public Const EVENT_SOURCE As String = "iDoc Sync Plugin"
    Public Const EVENT_LOG As String = "Application"
	Public Const PLUGIN_KEY As String = "iDocSyncPlugin.PluginInterface.Plugin"
	''' <summary>
	''' Same string as EVENT_SOURCE, so both constants name the same event source.
	''' </summary>
	Public Const IDOC_SYNC_EVENT_SOURCE As String = "iDoc Sync Plugin"
	Public Const IDOC_SYNC_CUSTOMER_ID As String = "iDocSyncCustomerID"

End Module
End Namespace
