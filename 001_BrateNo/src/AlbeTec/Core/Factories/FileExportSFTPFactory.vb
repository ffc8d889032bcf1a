' Uploads an in-memory stream to an SFTP server using password authentication and reports the
' outcome through a result object kept by the factory. Both Send overloads copy the incoming
' MemoryStream, connect with the stored credentials, change to the credential's default directory
' and upload; they differ only in how the remote file name is chosen. Connection errors of four
' known kinds become readable messages, while for any other exception its own message is recorded.
' Send failures do not propagate: each path sets Message and Successful on the same returned
' instance, and ErrorMessage mirrors the failure text.
Imports System.IO
Imports Renci.SshNet.Common
Imports Renci.SshNet
Imports AlbeTec.Enums

Namespace AlbeTec.Core.Factories
Public Class FileExportSFTPFactory
    Inherits AExternalFactory

#Region "Member Variables"

	''' <summary>
	''' This is not reset at the start of Send, so after a failure followed by a success it still
	''' holds the earlier failure text.
	''' </summary>
	Private _errorMessage As String = String.Empty
    Private _ftpCredentials As FTPCredential = Nothing
    ''' <summary>
    ''' One result object is created per factory and returned by every Send, so a later call
    ''' overwrites Message and Successful on the instance an earlier caller holds.
    ''' </summary>
    Private _exportResult As AExportResult = New ExportFtpResult()
	''' <summary>
	''' Set only by the three-argument constructor and read only by the Send overload that takes a
	''' mode.
	''' </summary>
	Private _remoteFileName As String

#End Region

#Region "Properties"

	Public Overrides ReadOnly Property ErrorMessage() As String
		Get
			Return _errorMessage
		End Get
	End Property

#End Region

    Public Sub New(ByVal connectionString As String, ByVal credentials As FTPCredential)
        MyBase.New(connectionString)

        _ftpCredentials = credentials

    End Sub

	Public Sub New(ByVal connectionString As String, ByVal remoteFileName As String, ByVal credentials As FTPCredential)
		MyBase.New(connectionString)

		_ftpCredentials = credentials
		_remoteFileName = remoteFileName
	End Sub

	''' <summary>
	''' Always throws, because this factory only sends.
	''' </summary>
	Public Overrides Function Receive(Of TypeToReceive)(ByVal itemToReceive As TypeToReceive) As AResult
		Throw New NotImplementedException("Receive Not Implemented")
	End Function

	Public Overrides Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType, mode As FTPMode) As AExportResult

        Dim bSuccess As Boolean

        Try

            ' Only a MemoryStream is accepted. Any other type throws InvalidCastException here,
            ' which the outer Catch turns into an unsuccessful result carrying that exception's
            ' message.
            Dim bytes As MemoryStream = CType(CType(itemToSend, Object), MemoryStream)

            'Create clone of the stream to prevent ObjectDisposedException
            Using str As MemoryStream = New MemoryStream(bytes.ToArray())

                Using writer As StreamWriter = New StreamWriter(str)

                    Dim errorMessages As List(Of String) = New List(Of String)()
                    ' UploadFile reads from the stream's current position, so the position starts
                    ' at 0 to send the whole copy.
                    str.Position = 0

                    Try

                        Dim connInfo As ConnectionInfo = New ConnectionInfo(_ftpCredentials.Address, _ftpCredentials.Username, New AuthenticationMethod() {New PasswordAuthenticationMethod(_ftpCredentials.Username, _ftpCredentials.Password)})

                        ' This stays False unless the upload completes, so any exception after
                        ' this point leaves Successful False.
                        bSuccess = False
                        Using client As SftpClient = New SftpClient(connInfo)

                            ' Only these four exception types become messages; any other Connect
                            ' failure skips the upload by way of the inner Catch.
                            ' ArgumentOutOfRangeException derives from ArgumentException, so its
                            ' clause must stay before that one or it would never be reached.
                            Try
                                client.Connect()
                            Catch exc As InvalidOperationException
                                errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: The FTP Session was attempted to be opened but it is already open.", _ftpCredentials.Address))
                            Catch exc As ArgumentOutOfRangeException
                                errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of host and credentials.", _ftpCredentials.Address))
                            Catch exc As ArgumentException
                                errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of  host and credentials.", _ftpCredentials.Address))
                            Catch exc As System.TimeoutException
                                errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: Timeout waiting for host to respond.", _ftpCredentials.Address))
                            End Try

                            ' An empty list means Connect succeeded. Otherwise the messages are
                            ' joined with single spaces into one text.
                            If Not errorMessages.Any() Then
								' A blank or whitespace-only name falls back to a timestamp name
								' with month-day-year and a 24-hour HHmmss time.
								Dim remoteFileName As String = If(String.IsNullOrWhiteSpace(_remoteFileName), ("BrateNo Export " & Format(Now(), "MM-dd-yyyy HHmmss") & ".zip"), _remoteFileName)

								' Errors from changing directory or uploading fall to the inner
								' Catch, which keeps only the exception's message.
								client.ChangeDirectory(_ftpCredentials.DefaultDirectory)
                                client.UploadFile(str, remoteFileName)
                                _exportResult.Message = "Export Successful."
                                bSuccess = True
                            Else
                                _errorMessage = String.Join(" ", errorMessages)
                                _exportResult.Message = _errorMessage
                            End If

                        End Using

                    Catch ex As Exception
                        _errorMessage = ex.Message
                        _exportResult.Message = ex.Message
                    End Try

                End Using

            End Using

            ' This is set after both Using blocks end, so a failure while disposing the streams
            ' reaches the outer Catch instead.
            _exportResult.Successful = bSuccess

        Catch exc As Exception
            ' Exceptions outside the inner Try reach this outer Catch.
            _errorMessage = exc.Message
            _exportResult.Successful = False
            _exportResult.Message = exc.Message
        End Try

        Return _exportResult

    End Function

    ''' <summary>
    ''' Follows the same flow as the overload above, but always uploads under a new timestamp name
    ''' and ignores any remote name given to the constructor.
    ''' </summary>
    Public Overrides Function Send(Of TypeToSend)(ByVal itemToSend As TypeToSend, ByVal type As ExternalFactoryConversionType) As AExportResult

		Dim bSuccess As Boolean

		Try

			Dim bytes As MemoryStream = CType(CType(itemToSend, Object), MemoryStream)

			'Create clone of the stream to prevent ObjectDisposedException
			Using str As MemoryStream = New MemoryStream(bytes.ToArray())

				Using writer As StreamWriter = New StreamWriter(str)

					Dim errorMessages As List(Of String) = New List(Of String)()
					str.Position = 0

					Try

						Dim connInfo As Renci.SshNet.ConnectionInfo = New ConnectionInfo(_ftpCredentials.Address, _ftpCredentials.Username, New AuthenticationMethod() {New PasswordAuthenticationMethod(_ftpCredentials.Username, _ftpCredentials.Password)})

						bSuccess = False
						Using client As SftpClient = New SftpClient(connInfo)

							Try
								client.Connect()
							Catch exc As InvalidOperationException
								errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: The FTP Session was attempted to be opened but it is already open.", _ftpCredentials.Address))
							Catch exc As ArgumentOutOfRangeException
								errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of host and credentials.", _ftpCredentials.Address))
							Catch exc As ArgumentException
								errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: Invalid combination of  host and credentials.", _ftpCredentials.Address))
							Catch exc As System.TimeoutException
								errorMessages.Add(String.Format("Unable to connect to FTP Host {0}: Timeout waiting for host to respond.", _ftpCredentials.Address))
							End Try

							If Not errorMessages.Any() Then

								client.ChangeDirectory(_ftpCredentials.DefaultDirectory)
								' Two uploads within the same second get the same name.
								client.UploadFile(str, "BrateNo Export " & Format(Now(), "MM-dd-yyyy HHmmss") & ".zip")
								_exportResult.Message = "Export Successful."
								bSuccess = True
							Else
								_errorMessage = String.Join(" ", errorMessages)
								_exportResult.Message = _errorMessage
							End If

						End Using

					Catch ex As Exception
						_errorMessage = ex.Message
						_exportResult.Message = ex.Message
					End Try

				End Using

			End Using

			_exportResult.Successful = bSuccess

		Catch exc As Exception
			_errorMessage = exc.Message
			_exportResult.Successful = False
			_exportResult.Message = exc.Message
		End Try

		Return _exportResult
	End Function

End Class
End Namespace
