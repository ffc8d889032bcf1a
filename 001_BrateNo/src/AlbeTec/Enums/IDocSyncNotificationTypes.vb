' Names sync notification kinds: Export (0), Import (1) and Sync (2).
Namespace AlbeTec.Enums
    Public Enum IDocSyncNotificationTypes
        Export
        [Import]
        Sync
    End Enum
End Namespace
