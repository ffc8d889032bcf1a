' Argument bundles that pass a county key along with a document, a historical index listing or an
' image through sync-queue processing. The two queue-process classes pair listing or document
' arguments with image arguments, the queue row being handled and the queue ids for that item.
' DocAlertWithDocNumber attaches a document number, department and id to an alert.
Imports AlbeTec.Entities
Imports AlbeTec.OptionsForms.InitializationInfo
Imports AlbeTec.POCO
Imports AlbeTec.POCO.iDocMaster
Imports iDocSync = AlbeTec.iDocSync


Namespace AlbeTec.POCO.iDocCounty
Public Class DocAlertWithDocNumber
    Public Property DocumentAlert As DocumentAlert
    Public Property DocNumber As String
    Public Property Department As String
    Public Property DocId As Integer
End Class
Public Class DocumentArgs
    Public Property CountyKey As String
    Public Property Document As iDocSync.Document
End Class
Public Class HistoricalIndexArgs
    Public Property CountyKey As String
    Public Property HistoricalIndex As iDocSync.HistoricalIndex
End Class
Public Class HistoricalIndexImageArgs
    Public Property Image As HistoricalIndexImageEntity
    Public Property CountyKey As String
    Public Property ImageAsBase64String As String
    Public Property ListingName As String
    Public Property ListingParentId As Integer
    Public Property MelriBexListingId As Integer

    ''' <summary>
    ''' Strings start empty rather than Nothing, so callers can concatenate or compare them without
    ''' null checks. Image keeps its default of Nothing and the integer ids start at zero.
    ''' </summary>
    Public Sub New()
        CountyKey = String.Empty
        ImageAsBase64String = String.Empty
    End Sub
End Class


Public Class ImageArgs
    Public Property Image As ImageEntity
    Public Property DocumentNumber As String
    Public Property DepartmentName As String
    Public Property CountyKey As String
    Public Property ImageAsBase64String As String

    Public Sub New()
        DocumentNumber = String.Empty
        DepartmentName = String.Empty
        CountyKey = String.Empty
        ImageAsBase64String = String.Empty
    End Sub

End Class


Public Class HistoricalIndexSyncQueueProcessArgs

    Public Property ListingArgs As HistoricalIndexArgs
    Public Property ImageArgs As HistoricalIndexImageArgs

    Public Property SyncQueueRecord As HistoricalIndexRecordSyncQueueEntity

    ''' <summary>
    ''' The class never creates this list, so it is Nothing until a caller assigns one.
    ''' </summary>
    Public Property SyncQueueIdsForItem As List(Of Integer)

End Class

Public Class RecordSyncQueueProcessArgs

    Public Property DocumentArgs As DocumentArgs
    Public Property ImageArgs As ImageArgs

    Public Property SyncQueueRecord As RecordSyncQueueEntity

    Public Property SyncQueueIdsForItem As List(Of Integer)

End Class
End Namespace
