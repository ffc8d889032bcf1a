' Carries a server's software, hardware and disk details as text, plus an integer county ID.
Namespace AlbeTec.Arguments
Public Class DPServerInfoArgs

    Public Property BrateNoServerVersion As String
    Public Property OperatingSystem As String
    Public Property SQLServerName As String
    Public Property SQLServerVersion As String
    Public Property CPU As String
    Public Property Memory As String
    Public Property FreeDiskSpace As String
    Public Property ServerName As String
    Public Property CountyID As Integer
    ''' <summary>
    ''' A field, not a property, so code that reflects over properties does not see it.
    ''' </summary>
    Public ServerIPAddress As String

End Class
End Namespace
