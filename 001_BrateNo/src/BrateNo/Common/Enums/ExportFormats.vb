' Export file formats numbered implicitly from 0, with None as the default. Each display label
' comes from its Description attribute.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums
    Public Enum ExportFormats
        <Description("None")> None
        <Description("Extract Systems")> ExtractSystems
        <Description("LoneTree Energy")> LoneTreeEnergy
        <Description("SVQ Text File")> SVQTextFile
        <Description("Text Files")> TextFiles
        <Description("Grantor-Grantee CSV File")> GrantorGranteeCSV
        <Description("Fidlar")> Fidlar
        <Description("Homeland Security")> HomelandSecurity
    End Enum
End Namespace
