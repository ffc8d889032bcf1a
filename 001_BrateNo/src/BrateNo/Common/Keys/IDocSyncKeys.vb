Namespace BrateNo.Common.Keys
    ''' <summary>
    ''' Mixes ACTION_* names, which request plugin actions, with option key strings. The two sets
    ''' are different kinds of value. CUSTOMER_KEY ("CustomerKey"), IDOC_SYNC_CUSTOMER_ID and
    ''' OptionKeys.CustomerKey ("customer_key") are three distinct strings. The HI sync keys
    ''' parallel the document sync keys one for one.
    ''' </summary>
    Public Module IDocSyncKeys


        ''' <summary>
        ''' Execute iDoc Sync On Demand
        ''' </summary>
        Public Const ACTION_IDOC_SYNC As String = "OnDemandiDocSync"
        ''' <summary>
        ''' Action to retrieve last sync date
        ''' </summary>
        Public Const ACTION_REFRESH_LAST_SYNC As String = "RefreshSyncTimes"

        ''' <summary>
        ''' Action to update iDoc sync date data.
        ''' </summary>
        Public Const ACTION_UPDATE_LAST_SYNC As String = "UpdateLastiDocSyncTimes"

        ''' <summary>
        ''' Updates the Historical Index sync date data.
        ''' </summary>
        Public Const ACTION_UPDATE_LAST_HI As String = "UpdateLastHISyncTimes"

        ''' <summary>
        ''' Action to update iDoc Sync Manual sync date.
        ''' </summary>
        Public Const ACTION_UPDATE_MANUAL_SYNC As String = "UpdateManualSyncDate"

        ''' <summary>
        ''' Action to Sync iDoc Now.
        ''' </summary>
        Public Const ACTION_IDOC_SCHEDULED_SYNC_NOW As String = "ScheduledSyncNow"

        ''' <summary>
        ''' Action to update MelriBexDocIDs table 
        ''' </summary>
        Public Const ACTION_IDOC_UPDATE_DOC_PRO_DOC_IDS As String = "UpdateMelriBexDocIDs"

        ''' <summary>
        ''' Option Key to store iDoc Web Service URL
        ''' </summary>
        Public Const SERVICE_ADDRESS As String = "iDocSyncServiceAddress"

        ''' <summary>
        ''' Option Key to store iDoc Filter
        ''' </summary>
        Public Const FILTER As String = "iDocSyncFilter"

        ''' <summary>
        ''' Option Key to store iDoc Sync Start Time
        ''' </summary>
        Public Const SYNC_START_TIME As String = "iDocSyncStartTime"

        ''' <summary>
        ''' Option Key to store iDoc Stop Time
        ''' </summary>
        Public Const SYNC_STOP_TIME As String = "iDocSyncStopTime"

        ''' <summary>
        ''' Option Key to store iDoc Sync Interval
        ''' </summary>
        Public Const SYNC_INTERVAL As String = "iDocSyncInterval"

        ''' <summary>
        ''' Option Key to store iDoc Last Sync Date/Time
        ''' </summary>
        Public Const LAST_SYNC_DATE_TIME As String = "iDocSyncLastSyncDateTime"

        ''' <summary>
        ''' Used as option key to set when a county is syncing historical index.
        ''' </summary>
        Public Const SYNC_HISTORICAL_INDEX As String = "SyncHistoricalIndex"

        ''' <summary>
        ''' Option Key to store iDoc Last Sync Date/Time of the HI module module.
        ''' </summary>
        Public Const LAST_HI_SYNC_DATE_TIME As String = "iDocSyncLastHISyncDateTime"

        ''' <summary>
        ''' Option Key to store the iDoc Notification email address
        ''' </summary>
        Public Const NOTIFICATION_ADDRESS As String = "iDocSyncNotificationAddress"

        ''' <summary>
        ''' Option Key to store a manual sync date.
        ''' </summary>
        Public Const MANUAL_SYNC_FROM_DATE_TIME As String = "iDocSyncManaulSyncFromDateTime"

        ''' <summary>
        ''' Option Key to store the manual historical index sync date.
        ''' </summary>
        Public Const MANUAL_HI_SYNC_FROM_DATE_TIME As String = "iDocSyncManaulSyncHIFromDateTime"

        ''' <summary>
        ''' Option Key to store iDoc Sync errors
        ''' </summary>
        Public Const ERRORS As String = "iDocSyncErrors"


        ''' <summary>
        ''' Database Name
        ''' </summary>
        Public Const DATABASE_NAME As String = "DatabaseName"

        ''' <summary>
        ''' SQL Server Name
        ''' </summary>
        Public Const SERVER_NAME As String = "ServerName"

        ''' <summary>
        ''' Customer ID (Test / 10XXX / 20XXX etc)
        ''' </summary>
        Public Const CUSTOMER_KEY As String = "CustomerKey"

        ''' <summary>
        ''' Holds the same string as IDOC_SYNC_EVENT_SOURCE. A Windows event source is registered to
        ''' a single log, and EVENT_LOG names that log.
        ''' </summary>
        Public Const EVENT_SOURCE As String = "iDoc Sync Plugin"

        Public Const EVENT_LOG As String = "Application"

        ''' <summary>
        ''' A String value which stores the key of the iDoc Sync Plugin
        ''' </summary>
        Public Const PLUGIN_KEY As String = "iDocSyncPlugin.PluginInterface.Plugin"

        ''' <summary>
        ''' A constant that stores the data source for the iDoc Sync plugin.
        ''' </summary>
        Public Const IDOC_SYNC_EVENT_SOURCE As String = "iDoc Sync Plugin"

        ''' <summary>
        ''' A String option key that stores the customer key to be used by iDoc.
        ''' </summary>
        Public Const IDOC_SYNC_CUSTOMER_ID As String = "iDocSyncCustomerID"


    End Module
End Namespace
