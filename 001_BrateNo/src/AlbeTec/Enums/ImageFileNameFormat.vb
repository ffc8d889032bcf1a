' Sets the image file naming pattern, with each Description showing a sample name; None is 0 and
' has an empty description.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum ImageFileNameFormat

        <Description("")> None = 0
        <Description("DocNumber-PageNumber.tif")> DocNumberDashPageNumber
        <Description("DocNumber.PageNumber.tif")> DocNumberDotPageNumber

    End Enum

End Namespace
