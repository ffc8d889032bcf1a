Namespace AlbeTec.Keys.Security
''' <summary> Key values used in BookVault Security </summary>
Public Module BookVaultKeys
    ''' <summary>
    ''' AddRecords, EditRecords, EditImages, ExportRecords, RemoveRecords and ViewRestricted also
    ''' exist in HistoricalIndexKeys in the same namespace. Callers must qualify them with the
    ''' module name, because an unqualified use is ambiguous.
    ''' </summary>
    Public Const AccessBookVault As String = "access_book_vault" 'permission to access book vault
    Public Const AddRecords As String = "bv_add_records" 'permission to create book vault records
    Public Const CreateDocuments As String = "bv_create_documents" 'permission to create documents from book vault records
    Public Const EditRecords As String = "bv_edit_records" 'permission to edit book vault records
    Public Const EditImages As String = "bv_edit_images" 'permission to edit book vault images
    Public Const ExportRecords As String = "bv_export" 'permission to export book vault records
    Public Const RemoveRecords As String = "bv_remove_records" 'permission to remove book vault records from bookvault
    Public Const ViewRestricted As String = "view_restricted_book_vault" 'permission to view restricted book vault records
    ''' <summary>
    ''' The stored text reads inactivate. Existing grants are found only under this exact text.
    ''' </summary>
    Public Const ViewInactive As String = "bv_view_inactivate_records" 'permission to view and remove inactive records
End Module
End Namespace
