' Declares an FTP client contract with two ways to open a connection, one of which takes an
' explicit mode, plus calls to close it, change the remote directory, upload a stream, delete a
' file and send raw commands.
Imports System.IO
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Core.Factories
    Public Interface IFtpClient
        Sub Open(ByVal address As String, ByVal username As String, ByVal password As String)
        Sub Open(ByVal remoteHost As String,
				 ByVal user As String,
				 ByVal password As String,
				 ByVal mode As FTPMode)
        Sub Close()
        Sub SetCurrentWorkingDirectory(ByVal remotePath As String)
        Sub SendStream(ByVal stream As Stream, ByVal remoteFileName As String, ByVal type As FTPFileTransferType)
        Sub DeleteFile(ByVal remoteFileName As String)
        ''' <summary>
        ''' The result is an untyped ArrayList, so callers must cast each element.
        ''' </summary>
        Function SendCommand(ByVal command As String) As ArrayList
    End Interface
End Namespace
