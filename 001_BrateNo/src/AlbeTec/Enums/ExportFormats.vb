' Lists export formats with display names and explicit values 0 to 6, where None (0) means no
' format; the fixed numbers survive reordering.
Imports System.ComponentModel

Namespace AlbeTec.Enums

  Public Enum ExportFormats
        <Description("None")> None = 0
        <Description("Extract Systems")> ExtractSystems = 1
        <Description("LoneTree Energy")> LoneTreeEnergy = 2
        <Description("SVQ Text File")> SVQTextFile = 3
        <Description("Text Files")> TextFiles = 4
        <Description("Grantor-Grantee CSV File")> GrantorGranteeCSV = 5
        <Description("Fidlar")> Fidlar = 6
    End Enum

End Namespace
