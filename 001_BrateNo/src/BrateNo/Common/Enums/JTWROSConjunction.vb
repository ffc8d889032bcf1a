' Conjunction choices numbered 1 to 3. Each Description holds the word shown: AND, OR or AND/OR.
Imports System.ComponentModel
Namespace BrateNo.Common.Enums
    Public Enum JTWROSConjunction
        <Description("AND")> JTWROSAnd = 1
        <Description("OR")> JTWROSOr = 2
        <Description("AND/OR")> JTWROSAndOr = 3
    End Enum
End Namespace
