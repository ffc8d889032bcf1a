' Conjunction choices with display text AND, OR and AND/OR, valued 1 to 3.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum JTWROSConjunction
        <Description("AND")> JTWROSAnd = 1
        <Description("OR")> JTWROSOr = 2
        <Description("AND/OR")> JTWROSAndOr = 3
    End Enum

End Namespace
