Namespace BrateNo.Common.Entities.PriteVik
Public Class HistoricalIndexSyncHistoryEntity
    Public Sub New()

    End Sub

    Public Property HistoricalIndexSyncHistoryID As Integer
    Public Property CustomerID As Integer
    ''' <summary>
    ''' The counters start at zero and Completed at False, so a new entity reads as an empty,
    ''' unfinished run until it is filled in.
    ''' </summary>
    Public Property RecordsAdded As Integer
    Public Property RecordsUpdated As Integer
    Public Property RecordsDeleted As Integer
    Public Property ImagesAdded As Integer
    Public Property ImagesUpdated As Integer
    Public Property ImagesDeleted As Integer
    Public Property Errors As Integer
    Public Property StartTime As Date
    ''' <summary>
    ''' EndTime is nullable while StartTime is not, so a run can be stored before it ends. A
    ''' StartTime that was never set holds Date.MinValue, not Nothing.
    ''' </summary>
    Public Property EndTime As Date?
    Public Property Completed As Boolean
    Public Property GeneralErrorMessage As String
    Public Property Manual As Boolean
End Class

Public Class IDocSyncDocumentHistoryEntity
    Public Sub New()

    End Sub

    Public Property iDocSyncDocumentHistoryId As Integer
    Public Property CountyKey As String
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    ''' <summary>
    ''' ActionType is a plain Integer, and nothing here limits its range.
    ''' </summary>
    Public Property ActionType As Integer
    Public Property iDocSyncHistoryId As Integer
End Class
''' <summary>
''' This has the same shape as HistoricalIndexSyncHistoryEntity, but it counts documents instead of
''' records.
''' </summary>
Public Class iDocSyncHistoryEntity
    Public Sub New()

    End Sub

    Public Property iDocSyncHistoryID As Integer
    Public Property CustomerID As Integer
    Public Property DocsAdded As Integer
    Public Property DocsUpdated As Integer
    Public Property DocsDeleted As Integer
    Public Property ImagesAdded As Integer
    Public Property ImagesUpdated As Integer
    Public Property ImagesDeleted As Integer
    Public Property Errors As Integer
    Public Property StartTime As Date
    ''' <summary>
    ''' As in the index history, EndTime stays Nothing until an end time is recorded, while an unset
    ''' StartTime is Date.MinValue.
    ''' </summary>
    Public Property EndTime As Date?
    Public Property Completed As Boolean
    Public Property GeneralErrorMessage As String
    Public Property Manual As Boolean
End Class

Public Class IDocSyncImageHistoryEntity
    Public Sub New()

    End Sub

    Public Property iDocSyncImageHistoryId As Integer
    Public Property CountyKey As String
    Public Property DocumentId As Integer
    Public Property DocumentNumber As String
    Public Property ActionType As Integer
    Public Property FileName As String
    Public Property iDocSyncHistoryId As Integer
End Class


''' <summary>
''' CurrentVersionId and ActualVersionId are kept apart and both nullable, so the two can differ and
''' either may be Nothing when no version is recorded.
''' </summary>
Public Class CustomerProductEntity

    ''' <summary>
    ''' Identifier.
    ''' </summary>
    Public Property Id As Integer

    ''' <summary>
    ''' Identifier of the customer.
    ''' </summary>
    Public Property CustomerId As Integer

    ''' <summary>
    ''' Identifier of the product.
    ''' </summary>
    Public Property ProductId As Integer

    ''' <summary>
    ''' The current version identifier.
    ''' </summary>
    Public Property CurrentVersionId As Integer?

    ''' <summary>
    ''' The name of the user who updated the associated customer.   
    ''' </summary>
    Public Property UpdatedBy As String

    ''' <summary>
    ''' Returns the version that is actually installed on the customer premises. 
    ''' </summary>
    Public Property ActualVersionId As Integer?

End Class

''' <summary>
''' FromVersion and ToVersion are strings, unlike the integer version ids of CustomerProductEntity,
''' so comparing them by order needs parsing first.
''' </summary>
Public Class CustomerUpdateLogEntity

    ''' <summary>
    ''' Identifier.
    ''' </summary>
    Public Property RecordId As Integer

    ''' <summary>
    ''' Identifier of the customer.
    ''' </summary>
    Public Property CustomerId As Integer

    ''' <summary>
    ''' The version from.
    ''' </summary>
    Public Property FromVersion As String

    ''' <summary>
    ''' The version to.
    ''' </summary>
    Public Property ToVersion As String

    ''' <summary>
    ''' The update operation flag (success/error).
    ''' </summary>
    Public Property UpdateResult As Boolean

    ''' <summary>
    ''' The comma seperated update details.
    ''' </summary>
    Public Property Details As String

    ''' <summary>
    ''' The error message.
    ''' </summary>
    Public Property ErrorMessage As String

    ''' <summary>
    ''' The date and time update is logged.
    ''' </summary>
    Public Property Timestamp As Date

    ''' <summary>
    ''' Updated by.
    ''' </summary>
    Public Property UpdatedBy As String

End Class

''' <summary>
''' Id is a Long, unlike the Integer keys of the other entities. RanFromScheduler is Boolean?, so
''' Nothing is a third state distinct from False.
''' </summary>
Public Class IDocSyncNotificationEntity
    ''' <summary>
    ''' Identifier.
    ''' </summary>
    Public Property Id As Long

    ''' <summary>
    ''' Identifier of the customer.
    ''' </summary>
    Public Property CustomerId As Integer

    ''' <summary>
    ''' Type is free text, and no values are enforced here.
    ''' </summary>
    Public Property Type As String

    ''' <summary>
    ''' Update Count
    ''' </summary>
    Public Property RecordCount As Integer

    ''' <summary>
    ''' Update Message
    ''' </summary>
    Public Property Message As String

    ''' <summary>
    ''' Start date/Time of the App Sync
    ''' </summary>
    Public Property StartDateTime As Date

    ''' <summary>
    ''' End Date/Time
    ''' </summary>
    Public Property EndDateTime As Date?

    ''' <summary>
    ''' Success Status
    ''' </summary>
    Public Property Success As Boolean

    ''' <summary>
    ''' Scheduler Status
    ''' </summary>
    Public Property RanFromScheduler As Boolean?

End Class
End Namespace
