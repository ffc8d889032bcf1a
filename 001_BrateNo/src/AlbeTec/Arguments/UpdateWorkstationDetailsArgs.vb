' Collects a workstation's hardware, operating system, user and software details, all as strings
' except the integer CustomerId, into one update request.
Namespace AlbeTec.Arguments
Public Class UpdateWorkstationDetailsArgs

#Region "Properties"
    Public Property CPU As String
    Public Property BrateNoVersion As String
    ''' <summary>
    ''' Typed as String rather than Boolean, so its text form is whatever the code filling it
    ''' supplies.
    ''' </summary>
    Public Property IsInternetConnected As String
    Public Property Memory As String
    Public Property OperatingSystem As String
    Public Property WindowsUser As String
    Public Property WorkstationName As String
    Public Property ScreenResolution As String
    Public Property CPUArchitechture As String
    Public Property ComputerDescription As String
    Public Property Domain As String
    Public Property MaxDotNetVersion As String
    Public Property ShellVersion As String
    Public Property CustomerId As Integer

#End Region


End Class
End Namespace
