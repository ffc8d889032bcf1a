' Image file naming patterns, each Description showing the resulting name. None is 0 with an empty
' label.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum ImageFileNameFormat
        <Description("")> None
        <Description("DocNumber-PageNumber.tif")> DocNumberDashPageNumber
        <Description("DocNumber.PageNumber.tif")> DocNumberDotPageNumber
    End Enum
End Namespace
