' Holds server and database details, all as strings except the integer CountyID.
Namespace BrateNo.Common.Arguments

Public Class DPServerInfoArgs

    ''' <summary>
    ''' A public field, not a property like the other members.
    ''' </summary>
    Public ServerIPAddress As String
    Public Property BrateNoServerVersion As String
    Public Property [OperatingSystem] As String
    Public Property SQLServerName As String
    Public Property SQLServerVersion As String
    Public Property CPU As String
    Public Property Memory As String
    Public Property FreeDiskSpace As String
    Public Property ServerName As String
    Public Property CountyID As Integer

End Class

End Namespace
