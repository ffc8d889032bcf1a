' Party roles where Both is 0; the two undescribed members count on from Both to 1 and 2, the same
' values as Grantor and Grantee.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums

    Public Enum PartyTypes
        <Description("Grantor")>
        Grantor = 1
        <Description("Grantee")>
        Grantee = 2
        <Description("Either")>
        Both = 0
        PrincipalParty
        PrincipalSigningParty
    End Enum

End Namespace
