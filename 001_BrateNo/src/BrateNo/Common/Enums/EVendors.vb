' eRecording vendors numbered 0 to 6. Each display name comes from its Description, not from the
' member name.
Imports System.ComponentModel

Namespace BrateNo.Common.Enums

    Public Enum EVendors
        <Description("Simplifile")> SIMP = 0
        ''' <summary>
        ''' This member's name does not match its label.
        ''' </summary>
        <Description("CSC")> INGEO = 1
        <Description("Indecomm")> INDECOMM = 2
        <Description("eRecording Partners Network (EPN)")> EPN = 3
        <Description("Mobilis")> MOBI = 4
        <Description("Nationwide")> NATIONWIDE = 5
        <Description("HopDox")> HOPD = 6
    End Enum

End Namespace
