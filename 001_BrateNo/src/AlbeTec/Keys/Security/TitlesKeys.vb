Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class TitlesKeys
    Public Const AccessTitles As String = "tl_access"
    Public Const AddNewTitle As String = "tl_add"
    ''' <summary>
    ''' This is the only value here with the titles_ prefix. The rest use tl_.
    ''' </summary>
    Public Const VerifyProtectedVINS As String = "titles_verify_protected_vin"
    Public Const EditTitles As String = "tl_edit"
    Public Const TransferTitles As String = "tl_transfer"
    Public Const DuplicateTitles As String = "tl_duplicate"
    Public Const InLieuOfTitles As String = "tl_inlieuof"
    Public Const SurrenderTitles As String = "tl_surrender"
    ''' <summary>
    ''' This is distinct from the Torrens and birth/death grid export values.
    ''' </summary>
    Public Const ExportTitlesGrid As String = "tl_grid_export"
End Class
End Namespace
