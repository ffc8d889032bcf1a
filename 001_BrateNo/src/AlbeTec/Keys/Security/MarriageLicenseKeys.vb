Namespace AlbeTec.Keys.Security
''' <summary> Key values used in MarriageLicense Security </summary>
Public Module MarriageLicenseKeys
    ''' <summary>
    ''' All keys use the ml_ prefix. Group export, single export and grid export are three separate
    ''' permissions.
    ''' </summary>
    Public Const AccessMarriageLicenses As String = "ml_access"
    Public Const AccessMarriageLicenseDesigner As String = "ml_license_designer" ' permission to access to the license designer form including adding or modifying forms
    Public Const AddLicense As String = "ml_add_license" 'permission to add a new license
    Public Const DeleteMarriageLicense As String = "ml_delete_license" 'permission to delete a license
    Public Const ExportGroupMarriageLicense As String = "ml_export_group" 'permission to group export license file
    Public Const ExportSingleMarriageLicense As String = "ml_export_single" ' permission to export a single license file
    Public Const ExportMarriageGrid As String = "ml_grid_export" 'permission to export the License Grid
End Module
End Namespace
