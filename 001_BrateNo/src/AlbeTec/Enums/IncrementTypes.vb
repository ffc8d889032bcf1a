' Says whether a count applies per image (0) or per document (1).
Imports System.ComponentModel
Namespace AlbeTec.Enums
    Public Enum IncrementTypes
        <Description("Per image")> PerImage = 0
        <Description("Per document")> PerDocument = 1
    End Enum
End Namespace
