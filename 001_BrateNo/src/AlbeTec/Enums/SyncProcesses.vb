' Sync processes; iDoc is 1, so the default 0 matches no member.
Imports System.ComponentModel

Namespace AlbeTec.Enums
Public Enum SyncProcesses
    <Description("iDoc")> iDoc = 1
End Enum
End Namespace
