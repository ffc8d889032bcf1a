' Marriage kinds with display text; None is 0 and the rest follow as 1 to 4.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum MarriageTypes
        <Description("None")> None = 0
        <Description("Marriage")> Marriage
        <Description("Civil Union")> CivilUnion
        <Description("Formal")> Formal
        <Description("Informal")> Informal
    End Enum

End Namespace
