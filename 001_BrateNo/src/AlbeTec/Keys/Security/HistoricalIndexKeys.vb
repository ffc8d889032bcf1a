Namespace AlbeTec.Keys.Security
''' <summary> Key values used in HistoricalIndex Security </summary>
Public Module HistoricalIndexKeys
    ''' <summary>
    ''' Member names are shared with BookVaultKeys, so qualify them, as in
    ''' HistoricalIndexKeys.AddRecords.
    ''' </summary>
    Public Const AccessHistoricalIndex As String = "access_historical_index" 'permission to access the historical index
    Public Const AddRecords As String = "hi_add_records" 'permission to add records to the historical index
    Public Const EditRecords As String = "hi_edit_records" 'permission to edit historical index records
    Public Const ExportRecords As String = "hi_export" 'permission to export historical index records
    Public Const RemoveRecords As String = "hi_remove_records" 'permission to remove historical index records
    Public Const ViewRestricted As String = "view_restricted_historical_index" 'permission to view restricted historical index records
    '********************** Image Tool Level Permissions **************************
    Public Const DeleteImages As String = "hi_delete_image" 'permission to delete an image
    ''' <summary>
    ''' Editing and deleting images are separate keys with distinct stored text.
    ''' </summary>
    Public Const EditImages As String = "hi_edit_image" 'permission to edit images, crop, rotate etc
End Module
End Namespace
