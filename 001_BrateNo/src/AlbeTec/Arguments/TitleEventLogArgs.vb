' Holds one log entry for a title, with ActionType as free text rather than an enum.
Namespace AlbeTec.Arguments
Public Class TitleEventLogArgs

#Region "Properties"
    Public Property ActionType As String
    Public Property Details As String
    ''' <summary>
    ''' EventDateTime and UserId are nullable and may be left as Nothing.
    ''' </summary>
    Public Property EventDateTime As DateTime?
    Public Property Title As String
    Public Property TitleId As Integer
    Public Property UserId As Integer?
    Public Property UserName As String
    Public Property Workstation As String

#End Region
End Class
End Namespace
