Namespace BrateNo.Common.Enums

    ''' <summary>
    ''' What a record sync queue row stands for (its TypeID).
    ''' </summary>
    Public Enum RecordSyncQueueTypes
        Document = 1
        Image
        HistoricalIndexListing
        HistoricalIndexImage
    End Enum

    ''' <summary>
    ''' What the sync does with the queued item (a row's ActionID).
    ''' </summary>
    Public Enum RecordSyncQueueActions
        Update = 1
        Remove
    End Enum

    ''' <summary>
    ''' Who queued the item (a row's ProcessID).
    ''' </summary>
    Public Enum RecordSyncQueueProcesses
        Service = 1
    End Enum

End Namespace
