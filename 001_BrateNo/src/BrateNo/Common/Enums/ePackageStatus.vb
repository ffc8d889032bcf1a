' Package statuses where None is 0 and Rejected is fixed at 4.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums

    Public Enum ePackageStatus

        <Description("None")>
        None
        <Description("Rejected")>
        Rejected = 4

    End Enum

End Namespace
