Namespace AlbeTec.Keys.Security
''' <summary> Key values used in Document Security </summary>
Public Module DocumentKeys

    Public Const AccessDocuments As String = "doc_access" ' permission to access documents
    Public Const AllowDirectIndexing As String = "direct_indexing" 'permission to allow direct indexing to historical index - used if no reg recorded and not scanning need to error properly
    Public Const AllowPrintForms As String = "allow_print_forms" 'permission to allow print forms from documents form
    Public Const AllowShowPartyAddresses As String = "doc_allow_show_party_addresses" 'permission to show party addresses
    ''' <summary>
    ''' The crop, erase and lighten/darken keys here are separate strings from the batch scanning
    ''' ones in BatchScanningKeys.
    ''' </summary>
    Public Const AllowCropImage As String = "image_allow_crop" 'permission to the imaging cropping tool - used in DocumentViewer component uses this
    Public Const AllowEraseImage As String = "image_allow_erase" 'permission to the Erase image tool (cropping properties) - used in DocumentViewer component uses this
    Public Const AllowLightenDarkenImage As String = "documents_allow_brightendarken" 'permission to the Lighten/Darken image tool (cropping properties) - used in DocumentViewer component uses this
    Public Const AllowWebAPIAccess As String = "doc_AccessWebAPI" 'permission to access documents via the web api
    Public Const EditDocument As String = "doc_edit" 'permission to edit documents
    Public Const MyWorkflowStatisticsReportAccess As String = "rep_myworkflow" 'permission to access the my workflow statistics
    Public Const EmailImages As String = "email_images" 'permission to email document images from the viewer
    Public Const PrintDocumentLabels As String = "print_doc_labels" ' permission to print document labels for tagging documents with physical paper
    Public Const ViewInternalNotes As String = "documents_view_internal_notes" 'permission to view internal notes
    ''' <summary>
    ''' Documents and their images are gated by separate keys, so a user can be given one without
    ''' the other.
    ''' </summary>
    Public Const ViewNonValidatedDocuments As String = "view_nonvalidated" ' permission to view nonvalidated docs
    Public Const ViewNonValidatedImages As String = "view_nonvalidated_images" 'permission to view nonvalidated images
    ''' <summary>
    ''' This is a per-user permission, separate from the database-wide AllowPrivateFeeItems option.
    ''' </summary>
    Public Const ViewPrivateFeeItems As String = "view_private_fee_items" 'permission to view private fee items
    Public Const ViewPrivateImages As String = "img_view_private" 'permission to view private images
    Public Const ViewRestrictedDocuments As String = "view_res" ' permission to view restricted docs
    Public Const ExportDocumentGrid As String = "doc_grid_export" 'permission to export the Document Grid
End Module
End Namespace
