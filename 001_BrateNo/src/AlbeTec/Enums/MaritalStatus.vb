' Marital status choices with display text; Empty is 0 and has an empty description, and the rest
' run explicitly from 1 to 5.
Imports System.ComponentModel

Namespace AlbeTec.Enums

    Public Enum MaritalStatus
        <Description("")> Empty = 0
        <Description("Married")> Married = 1
        <Description("Widowed")> Widowed = 2
        <Description("Divorced")> Divorced = 3
        <Description("Never Married")> NeverMarried = 4
        <Description("Unknown")> Unknown = 5
    End Enum

End Namespace
