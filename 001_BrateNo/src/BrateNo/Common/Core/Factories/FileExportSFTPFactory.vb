' Uploads an in-memory export to an SFTP server through SSH.NET and reports the outcome in an
' AExportResult. Each Send overload copies the caller's MemoryStream and builds an SftpClient from
' the FTPCredential given at construction. It then connects, changes to the credential's
' DefaultDirectory and uploads under either the constructor's remote file name or a timestamped
' default. Known connect failures become readable messages, and any other exception is caught and
' recorded, so Send reports failure through the result instead of throwing. One result object is
' created per factory and returned by every call, so error messages added by one send stay visible
' in later ones.
Imports System.IO
Imports BrateNo.Common.Enums
Imports Renci.SshNet

Namespace BrateNo.Common.Core.Factories
Public Class FileExportSFTPFactory : Inherits AExternalFactory
    ''' <summary>
    ''' Holds the text of the most recent exception caught by a Send. A later success does not reset
    ''' it, and connect failures collected as messages never set it.
    ''' </summary>
    Private _errorMessage As String = String.Empty

#Region " AExternalFactory Implementation "
    Public Overrides ReadOnly Property ErrorMessage As String
        Get
            Return _errorMessage
        End Get
    End Property
#End Region

#Region " Constructors "
    ''' <summary>
    ''' With this constructor _remoteFileName stays Nothing, so every send uses the timestamped
    ''' default name; connectionString goes only to the base class.
    ''' </summary>
    Public Sub New(ByVal connectionString As String, ByVal credentials As FTPCredential)
        MyBase.New(connectionString)
        _ftpCredentials = credentials
    End Sub

    ''' <summary>
    ''' The given name is used as is, relative to DefaultDirectory, by the three- and four-argument
    ''' Send overloads; the two-argument overload ignores it.
    ''' </summary>
    Public Sub New(ByVal connectionString As String, ByVal remoteFileName As String, ByVal credentials As FTPCredential)
        MyBase.New(connectionString)
        _ftpCredentials = credentials
        _remoteFileName = remoteFileName
    End Sub
#End Region

#Region " AExternalFactory Overrides "

    ''' <summary>
    ''' Receives an item from the external source.
    ''' </summary>
    Public Overrides Function Receive(Of TypeToReceive)(itemToReceive As TypeToReceive) As AResult
        Throw New NotImplementedException("Receive Not Implemented")
    End Function

    ''' <summary>
    ''' Sends an item to the external source.
    ''' </summary>
    Public Overrides Function Send(Of TypeToSend)(itemToSend As TypeToSend, ByVal type As ExternalFactoryConversionType, ByVal mode As FTPMode) As AExportResult
        ' The outer Try catches failures outside the inner one, such as an item that is Nothing or
        ' not a MemoryStream. In that case Message becomes the raw exception text and
        ' ErrorMessages is left unchanged.
        Try
            Dim sftpClient As SftpClient
            Dim sftpSuccess As Boolean
            ' Boxing to Object lets the generic argument be cast to MemoryStream; any other type
            ' throws InvalidCastException here.
            Dim mstu = CType(DirectCast(itemToSend, Object), MemoryStream)
            ' ToArray copies the whole buffer whatever the caller's Position is. The caller's
            ' stream is neither moved nor disposed; only this copy is disposed by the Using.
            Using exportData = New MemoryStream(mstu.ToArray())
                Using sw As New StreamWriter(exportData)
                    Dim sftpErrorsList As New List(Of String)
                    ' UploadFile reads from the stream's current position, so the copy is read
                    ' from its first byte.
                    exportData.Position = 0
                    Try
                        sftpSuccess = False

                        ' An empty or whitespace SshKey selects password login. Otherwise SshKey
                        ' is passed to PrivateKeyFile as the key file path, and Password is reused
                        ' as its passphrase.
                        If String.IsNullOrWhiteSpace(_ftpCredentials.SshKey) Then
                            Dim connInfo = New ConnectionInfo(_ftpCredentials.Address,
                                                              _ftpCredentials.Username,
                                                              {New PasswordAuthenticationMethod(_ftpCredentials.Username,
                                                                                                _ftpCredentials.Password)})
                            sftpClient = New SftpClient(connInfo)
                        Else
                            ' A key file that cannot be read or parsed throws here, before
                            ' Connect, and is reported through the general Catch rather than as a
                            ' connect message.
                            Dim keyFile = New PrivateKeyFile(_ftpCredentials.SshKey, _ftpCredentials.Password)
                            sftpClient = New SftpClient(_ftpCredentials.Address,
                                                        _ftpCredentials.Username,
                                                        New IPrivateKeySource() {keyFile})
                        End If

                        ' Disposing the client at End Using closes the session whether the upload
                        ' succeeds or throws.
                        Using sftpClient
                            Try
                                ' Only the four exception types below are turned into messages.
                                ' Anything else, such as an authentication or socket failure,
                                ' falls to the general Catch and gives "Exception occurred sending
                                ' export."
                                sftpClient.Connect()
                            Catch ex4 As InvalidOperationException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: The FTP Session was attempted to be opened but it is already open.", _ftpCredentials.Address))
                            Catch ex5 As ArgumentOutOfRangeException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of host and credentials.", _ftpCredentials.Address))
                            Catch ex6 As ArgumentException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of  host and credentials.", _ftpCredentials.Address))
                            Catch ex8 As TimeoutException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Timeout waiting for host to respond.", _ftpCredentials.Address))
                            End Try

                            ' Only the connect Catch blocks fill this list, so it holds at most
                            ' one message, and a non-empty list skips the upload entirely.
                            If Not sftpErrorsList.Any Then
                                ' The default name is local time as month-day-year, then HHmmss.
                                ' HH is 24-hour, so 02:05:09 and 14:05:09 give different names.
                                ' Sends within the same second get the same name.
                                Dim fileName = If(String.IsNullOrWhiteSpace(_remoteFileName), "BrateNo Export " & Format(Now(), "MM-dd-yyyy HHmmss") & ".zip", _remoteFileName)
                                ' The upload name is relative, so the file lands in
                                ' DefaultDirectory; a missing directory or a failed upload throws
                                ' into the general Catch below.
                                sftpClient.ChangeDirectory(_ftpCredentials.DefaultDirectory)
                                sftpClient.UploadFile(exportData, fileName)
                                _exportResult.Message = "Export Successful."
                                sftpSuccess = True
                            Else
                                ' Message states that connecting failed, while the specific reason
                                ' goes to ErrorMessages.
                                _exportResult.Message = "Exception occurred connecting to sftp session."
                                _exportResult.ErrorMessages.AddRange(sftpErrorsList)
                                sftpSuccess = False
                            End If

                        End Using

                    Catch ex As Exception
                        ' Both ErrorMessage and the result's ErrorMessages receive the exception
                        ' text, while Message stays a fixed summary.
                        _errorMessage = ex.Message
                        _exportResult.Message = "Exception occurred sending export."
                        _exportResult.ErrorMessages.Add(ex.Message)
                        sftpSuccess = False
                    End Try
                End Using
            End Using
            ' Set only after the streams are disposed, so an exception during disposal leaves the
            ' outer Catch to mark failure.
            _exportResult.Successful = sftpSuccess

        Catch ex As Exception
            ' Here Message becomes the raw exception text instead of a fixed summary, and nothing
            ' is added to ErrorMessages.
            _errorMessage = ex.Message
            _exportResult.Successful = False
            _exportResult.Message = ex.Message
        End Try

        ' Every call returns the same instance. Message and Successful reflect the latest send,
        ' while ErrorMessages keeps entries from earlier ones.
        Return _exportResult
    End Function

    ''' <summary>
    ''' Unlike the other overloads, this one always logs in with the password on the library's
    ''' default port. It ignores SshKey and _remoteFileName and always names the upload with the
    ''' timestamp.
    ''' </summary>
    Public Overrides Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType) As AExportResult
        Try
            Dim sftpSuccess As Boolean
            Dim mstu = CType(DirectCast(itemToSend, Object), MemoryStream)
            Using exportData = New MemoryStream(mstu.ToArray())
                Using streamWriter As New StreamWriter(exportData)
                    Dim sftpErrorsList As New List(Of String)
                    exportData.Position = 0

                    Try

                        ' The single PasswordAuthenticationMethod is the only method offered. A
                        ' bad address or credential value here is caught by the general Catch, not
                        ' the connect Catch blocks.
                        Dim connInfo = New ConnectionInfo(_ftpCredentials.Address, _ftpCredentials.Username, New PasswordAuthenticationMethod(_ftpCredentials.Username, _ftpCredentials.Password))
                        sftpSuccess = False
                        Using sftpClient = New SftpClient(connInfo)
                            Try
                                sftpClient.Connect()

                            Catch ex4 As InvalidOperationException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: The FTP Session was attempted to be opened but it is already open.", _ftpCredentials.Address))
                            Catch ex5 As ArgumentOutOfRangeException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of host and credentials.", _ftpCredentials.Address))
                            Catch ex6 As ArgumentException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of  host and credentials.", _ftpCredentials.Address))
                            Catch ex8 As TimeoutException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Timeout waiting for host to respond.", _ftpCredentials.Address))
                            End Try

                            ' As in the first overload, a connect message in the list skips both
                            ' ChangeDirectory and the upload.
                            If Not sftpErrorsList.Any Then
                                sftpClient.ChangeDirectory(_ftpCredentials.DefaultDirectory)
                                ' Same naming as the other overloads' default.
                                sftpClient.UploadFile(exportData, String.Concat("BrateNo Export ", Format(Now(), "MM-dd-yyyy HHmmss"), ".zip"))
                                _exportResult.Message = "Export Successful."
                                sftpSuccess = True
                            Else
                                _exportResult.Message = "Exception occurred connecting to sftp session."
                                _exportResult.ErrorMessages.AddRange(sftpErrorsList)
                                sftpSuccess = False
                            End If

                        End Using

                    Catch ex As Exception
                        ' Same recording as the first overload: the text goes to both ErrorMessage
                        ' and ErrorMessages under a fixed summary.
                        _errorMessage = ex.Message
                        _exportResult.Message = "Exception occurred sending export."
                        _exportResult.ErrorMessages.Add(ex.Message)
                        sftpSuccess = False
                    End Try
                End Using

            End Using
            _exportResult.Successful = sftpSuccess
        Catch ex As Exception
            _errorMessage = ex.Message
            _exportResult.Successful = False
            _exportResult.Message = ex.Message
        End Try

        ' Returns the factory's shared result, as the other overloads do.
        Return _exportResult
    End Function

    ''' <summary>
    ''' Matches the three-argument overload, except that port is passed to both the password-based
    ''' and the key-based client, so a server on another port can be reached.
    ''' </summary>
    Public Overrides Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType, mode As FTPMode, port As Integer) As AExportResult
        Try
            Dim sftpClient As SftpClient
            Dim sftpSuccess As Boolean
            Dim mstu = CType(DirectCast(itemToSend, Object), MemoryStream)
            Using exportData = New MemoryStream(mstu.ToArray())
                Using sw As New StreamWriter(exportData)
                    Dim sftpErrorsList As New List(Of String)
                    exportData.Position = 0
                    Try
                        sftpSuccess = False

                        ' Blank SshKey means password login; otherwise key-file login with
                        ' Password as the passphrase, as in the first overload.
                        If String.IsNullOrWhiteSpace(_ftpCredentials.SshKey) Then
                            Dim connInfo = New ConnectionInfo(_ftpCredentials.Address,
                                                              port,
                                                              _ftpCredentials.Username,
                                                              {New PasswordAuthenticationMethod(_ftpCredentials.Username,
                                                                                                _ftpCredentials.Password)})
                            sftpClient = New SftpClient(connInfo)
                        Else
                            Dim keyFile = New PrivateKeyFile(_ftpCredentials.SshKey, _ftpCredentials.Password)
                            sftpClient = New SftpClient(_ftpCredentials.Address,
                                                        port,
                                                        _ftpCredentials.Username,
                                                        New IPrivateKeySource() {keyFile})
                        End If

                        ' Disposal here closes the session on every path out of the block,
                        ' including a failed ChangeDirectory or upload.
                        Using sftpClient
                            Try
                                sftpClient.Connect()
                            Catch ex4 As InvalidOperationException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: The FTP Session was attempted to be opened but it is already open.", _ftpCredentials.Address))
                            Catch ex5 As ArgumentOutOfRangeException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of host and credentials.", _ftpCredentials.Address))
                            Catch ex6 As ArgumentException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of  host and credentials.", _ftpCredentials.Address))
                            Catch ex8 As TimeoutException
                                sftpErrorsList.Add(String.Format("Unable to connect to FTP Host {0}: Timeout waiting for host to respond.", _ftpCredentials.Address))
                            End Try

                            ' A whitespace-only _remoteFileName counts as unset and falls back to
                            ' the timestamped name.
                            If Not sftpErrorsList.Any Then
                                Dim fileName = If(String.IsNullOrWhiteSpace(_remoteFileName), "BrateNo Export " & Format(Now(), "MM-dd-yyyy HHmmss") & ".zip", _remoteFileName)
                                sftpClient.ChangeDirectory(_ftpCredentials.DefaultDirectory)
                                sftpClient.UploadFile(exportData, fileName)
                                _exportResult.Message = "Export Successful."
                                sftpSuccess = True
                            Else
                                ' Connect failure reasons are appended to the shared result's
                                ' ErrorMessages, after any entries left by earlier sends.
                                _exportResult.Message = "Exception occurred connecting to sftp session."
                                _exportResult.ErrorMessages.AddRange(sftpErrorsList)
                                sftpSuccess = False
                            End If

                        End Using

                    Catch ex As Exception
                        _errorMessage = ex.Message
                        _exportResult.Message = "Exception occurred sending export."
                        _exportResult.ErrorMessages.Add(ex.Message)
                        sftpSuccess = False
                    End Try
                End Using
            End Using
            ' Successful reflects only this call, even though ErrorMessages may still hold older
            ' entries.
            _exportResult.Successful = sftpSuccess

        Catch ex As Exception
            _errorMessage = ex.Message
            _exportResult.Successful = False
            _exportResult.Message = ex.Message
        End Try

        Return _exportResult
    End Function

#End Region

#Region " Fields "
    ''' <summary>
    ''' Set by both constructors and read on every send; it supplies the address, username,
    ''' password, optional SshKey and DefaultDirectory.
    ''' </summary>
    Private ReadOnly _ftpCredentials As FTPCredential = Nothing
    ''' <summary>
    ''' Created once with the factory and shared by every Send, so one factory reports all of its
    ''' sends through this one object.
    ''' </summary>
    Private ReadOnly _exportResult As AExportResult = New ExportFtpResult
    ''' <summary>
    ''' Nothing unless the three-argument constructor supplied a name.
    ''' </summary>
    Private ReadOnly _remoteFileName As String
#End Region

End Class
End Namespace
