Namespace AlbeTec.Keys.Security
''' <summary>
''' The three access keys share one description but hold distinct strings, so each is a separate
''' permission.
''' </summary>
Public Module BusinessRegistrationKeys
    Public Const AccessBusinessRegistrations As String = "access_business_registration" 'permission to the Business Registration Menu
    Public Const AccessRenewalDesigner As String = "access_business_renewal_designer" 'permission to the Business Registration Menu
    Public Const AccessFormsDesigner As String = "access_business_forms_designer" 'permission to the Business Registration Menu
    Public Const ExportBusinessRegistrationGrid As String = "access_business_reg_grid_export" 'permission to export the Business Registration Grid

End Module
End Namespace
