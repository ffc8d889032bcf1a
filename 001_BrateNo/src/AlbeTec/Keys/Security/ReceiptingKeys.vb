Namespace AlbeTec.Keys.Security
''' <summary> Key values used in Receipting Security </summary>
Public Module ReceiptingKeys
    ''' <summary>
    ''' Voiding your own adjustments and voiding another user's adjustments are separate keys, so
    ''' either can be granted alone. AccessReceivedDateTimeStamp is stored without the rec_ prefix.
    ''' </summary>
    Public Const AddReceipts As String = "rec_add" 'permission to add receipts
    Public Const AccessReceipts As String = "rec_access" 'permission to access receipts
    Public Const AccessReceivedDateTimeStamp As String = "access_received_stamp" 'permission to view the received date times stamp on receipts
    Public Const AddAdjustment As String = "adj_add" 'permission to add adjustments
    Public Const AddSuspendedReceipt As String = "rec_suspend" 'permission to add a suspended receipt
    Public Const VoidOthersAdjustments As String = "adj_void_otheruser" ' permission to void other people's adjustments
    Public Const VoidOwnAdjustments As String = "adj_void_own" ' permission to void your own adjustments
    Public Const DeleteSuspendedReceipt As String = "rec_delete_suspended" 'permission to delete a suspended receipt
    Public Const ExportReceiptGrid As String = "rec_grid_export" ' permission to export the grid on the Receipts form
End Module
End Namespace
