Namespace BrateNo.Common.Keys.Security
''' <summary>
''' Security keys are used to grant or deny rights to an Active Directory User or Group that refer to a System Function
''' </summary>
Public Class MaintenanceKeys
    ''' <summary>
    ''' Rights are checked against these strings, not against the constant names.
    ''' </summary>
    Public Const ManageDocumentClasses As String = "manage_doc_classes"
    Public Const ManageZipCodes As String = "manage_zip_codes"
End Class
End Namespace
