' Supplies two constant string tags, "Return" and "Validate", as shared values.
Namespace AlbeTec.Keys
Public Module ReturnAndValidateUtilityKeys
    Public Const ReturnType As String = "Return"
    Public Const ValidateType As String = "Validate"
End Module
End Namespace
