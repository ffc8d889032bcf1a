' Logic-free snapshot of server and SQL Server details, where sizes, versions and memory are kept
' as preformatted strings rather than numbers.
Namespace BrateNo.Common.Entities
Public Class ServerInfoEntity

    Public Property ID As Long
    Public Property SQLServerName As String
    Public Property SQLServerVersion As String
    Public Property OperatingSystem As String
    Public Property BrateNoServerVersion As String
    Public Property Memory As String
    Public Property CPU As String
    Public Property FreeDiskSpace As String
    ''' <summary>
    ''' Starts empty rather than Nothing, so it can be displayed or appended to without a null
    ''' check.
    ''' </summary>
    Public Property ImagesDirectorySpaceUsed As String = String.Empty
    Public Property NumberOfTIFFFilesInImageDirectory As Integer = 0
    Public Property DateStamp As Date
    Public Property ServerName As String
    Public Property ServerIPAddress As String = String.Empty
    Public Property ServerPublicIPAddress As String = String.Empty
End Class
End Namespace
