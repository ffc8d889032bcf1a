' Identifies electronic-recording vendors by short code, with each display name in the Description
' attribute; members count from 0, so reordering them changes their numeric values.
Imports System.ComponentModel
Namespace AlbeTec.Enums

    Public Enum EVendors

        <Description("Simplifile")>
        SIMP

        <Description("CSC")>
        INGEO

        <Description("Indecomm")>
        INDECOMM

        <Description("eRecording Partners Network (EPN)")>
        EPN

        <Description("Mobilis")>
        MOBI

        <Description("Nationwide")>
        NATIONWIDE
    End Enum

End Namespace
