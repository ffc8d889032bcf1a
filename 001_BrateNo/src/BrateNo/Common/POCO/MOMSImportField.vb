' Pairs a raw string value with the MOMSImportFields member it belongs to.
Namespace BrateNo.Common.POCO
    Public Class MOMSImportField
        Public Property FieldValue As String
        Public Property MOMSField As Enums.MOMSImportFields
    End Class
End Namespace
