Imports System.Net

' Sending the program's exports to outside servers: the FTP connection the titles options test
' their export server with, and the FTP transfer modes the exports name.
Namespace BrateNoExternalFactory

    Public Class FTPClientProxy

        ' The values of BrateNo.Common.Enums.FTPMode, which the export factories take.
        Public Enum FTPMode
            Active = 2
            Passive = 1
        End Enum

        ''' <summary>A login on an FTP server and a current folder there.</summary>
        Public Class FTPConnection
            Private _server As String
            Private _credentials As NetworkCredential
            Private _directory As String = "/"

            Public Property Mode As FTPMode = FTPMode.Passive

            ''' <summary>Logs in; throws when the server can't be reached or refuses the login.</summary>
            Public Sub Open(ByVal server As String, ByVal username As String, ByVal password As String)
                _server = If(server.Contains("://"), server, "ftp://" & server).TrimEnd("/"c)
                _credentials = New NetworkCredential(username, password)
                List("/")
            End Sub

            ''' <summary>Makes the folder current; throws when the server has no such folder.</summary>
            Public Sub SetCurrentDirectory(ByVal directory As String)
                Dim folder = "/" & directory.Replace("\", "/").Trim("/"c)
                List(folder)
                _directory = folder
            End Sub

            Public Sub Close()
                _credentials = Nothing
            End Sub

            Private Sub List(ByVal folder As String)
                Dim request = CType(WebRequest.Create(_server & folder.TrimEnd("/"c) & "/"), FtpWebRequest)
                request.Method = WebRequestMethods.Ftp.ListDirectory
                request.Credentials = _credentials
                request.UsePassive = (Mode = FTPMode.Passive)
                Using response = request.GetResponse()
                End Using
            End Sub
        End Class

    End Class

End Namespace
