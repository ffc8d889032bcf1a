' Declares string constants for use as keys; because they sit in a Module, importing code can
' reference them without naming the module.
Namespace BrateNo.Common.Keys.iDocCounty

Public Module OptionKeys
    Public Const MelriBexDocumentIdsUpdated As String = "melribex_doc_ids_updated"
    Public Const LastSyncFromPlugin As String = "last_idoc_sync_from_plugin"
    Public Const LastHistoricalIndexSyncFromPlugin As String = "last_HI_sync_from_plugin"

    Public Const CountyDocAlertEmailCooldown As String = "county_docalert_email_cooldown"
End Module

End Namespace
