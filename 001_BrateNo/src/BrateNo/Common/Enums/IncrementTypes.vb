' Increment units. PerImage is 0 and the default, and Pages has no label.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum IncrementTypes
        <Description("Per image")> PerImage
        <Description("Per document")> PerDocument
        Pages
    End Enum
End Namespace
