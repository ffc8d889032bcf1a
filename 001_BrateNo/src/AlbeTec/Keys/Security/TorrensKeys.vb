Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class TorrensKeys
    ''' <summary>
    ''' The at_ prefix marks every Torrens value. Changing a value changes which right is checked.
    ''' </summary>
    Public Const AccessTorrens As String = "at_access"
    Public Const AccessTorrensCertificateDesigner As String = "at_torrens_designer"
    Public Const AddNewCertificate As String = "at_add_torrens"
    Public Const MaintainSettings As String = "at_edit_settings"
    Public Const ExportTorrensGrid As String = "at_grid_export"
End Class
End Namespace
