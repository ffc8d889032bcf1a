' Data holder describing one workstation's machine, user and software environment, with hardware
' details such as Memory and CPU kept as Strings rather than numbers.
Namespace BrateNo.Common.Entities
    Public Class WorkstationDetailEntity
        Public Property ID As Long
        Public Property WorkstationName As String
        Public Property WindowsUser As String
        Public Property OperatingSystem As String
        Public Property Memory As String
        Public Property CPU As String
        Public Property IsInternetConnected As Boolean
        Public Property BrateNoVersion As String
        ''' <summary>
        ''' Both DateTimes are non-nullable, so an unassigned value reads as DateTime.MinValue
        ''' rather than Nothing.
        ''' </summary>
        Public Property FirstRunDateTime As DateTime
        Public Property DateStamp As DateTime
        Public Property ScreenResolution As String
        Public Property CPUArchitechture As String
        Public Property ComputerDescription As String
        Public Property Domain As String
        Public Property MaxDotNet As String
        Public Property ShellVersion As String
    End Class
End Namespace
