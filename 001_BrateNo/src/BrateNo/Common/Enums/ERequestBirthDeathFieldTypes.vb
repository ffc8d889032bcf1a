' Birth, death or both, numbered 1 to 3 with labels. BirthAndDeath is 3, which is 1 plus 2.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums

    Public Enum ERequestBirthDeathFieldTypes

        <Description("Birth")> Birth = 1
        <Description("Death")> Death = 2
        <Description("BirthAndDeath")> BirthAndDeath = 3

    End Enum

End Namespace
