Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' Used in sending email notificatoins regarding success/failure of IDoc syncs.
    ''' </summary>
    Public Enum IDocSyncNotificationTypes
        ''' <summary>
        ''' Export is 0, Import 1 and Sync 2. Import is bracketed because it is a Visual Basic
        ''' keyword.
        ''' </summary>
        Export
        [Import]
        Sync
    End Enum
End Namespace
