Namespace AlbeTec.Keys.Security
''' <summary>
''' Only the designer permission for this license type is kept here.
''' </summary>
Public Module ConcealedPistolLicenseKeys
    Public Const AccessLicenseDesigner As String = "access_concealed_pistol_designer" 'permission to the Concealed Pistol License Menu
End Module
End Namespace
