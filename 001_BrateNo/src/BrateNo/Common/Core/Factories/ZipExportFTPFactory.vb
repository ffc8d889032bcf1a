Imports System.IO
Imports System.Net
Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Core.Factories
''' <summary>
''' Sends an export (a zip held in a MemoryStream) to an FTP server, the plain-FTP sibling of
''' FileExportSFTPFactory. Address is the host and folder ("host/folder", "host:port/folder" or "ftp://host/folder");
''' the file keeps the name given to the constructor, else a timestamped "BrateNo Export" name.
''' </summary>
Public Class ZipExportFTPFactory : Inherits AExternalFactory
    Private Const DEFAULT_FTP_PORT As Integer = 21
    Private _errorMessage As String = String.Empty
    Private ReadOnly _ftpCredentials As FTPCredential
    Private ReadOnly _remoteFileName As String
    Private ReadOnly _exportResult As AExportResult = New ExportFtpResult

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
    ''' Text of the last exception caught by any Send; empty until then.
    ''' </summary>
    Public Overrides ReadOnly Property ErrorMessage As String
        Get
            Return _errorMessage
        End Get
    End Property

    Public Overrides Function Receive(Of TypeToReceive)(itemToReceive As TypeToReceive) As AResult
        Throw New NotImplementedException("Receive Not Implemented")
    End Function

    Public Overrides Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType) As AExportResult
        Return Send(itemToSend, type, FTPMode.Passive, DEFAULT_FTP_PORT)
    End Function

    Public Overrides Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType, mode As FTPMode) As AExportResult
        Return Send(itemToSend, type, mode, DEFAULT_FTP_PORT)
    End Function

    Public Overrides Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType, mode As FTPMode, port As Integer) As AExportResult
        Try
            ' itemToSend must be a MemoryStream; its bytes are sent, its Position is left alone.
            Dim exportData = CType(DirectCast(itemToSend, Object), MemoryStream).ToArray()
            Dim fileName = If(String.IsNullOrWhiteSpace(_remoteFileName), "BrateNo Export " & Format(Now(), "MM-dd-yyyy HHmmss") & ".zip", _remoteFileName)
            Dim address = _ftpCredentials.Address.Trim()
            If Not address.StartsWith("ftp://", StringComparison.OrdinalIgnoreCase) Then address = "ftp://" & address
            Dim target As New UriBuilder(address.TrimEnd("/"c) & "/" & fileName)
            If port <> DEFAULT_FTP_PORT OrElse target.Uri.IsDefaultPort Then target.Port = port

            Dim request = DirectCast(WebRequest.Create(target.Uri), FtpWebRequest)
            request.Method = WebRequestMethods.Ftp.UploadFile
            request.Credentials = New NetworkCredential(_ftpCredentials.Username, _ftpCredentials.Password)
            request.UsePassive = mode <> FTPMode.Active
            request.UseBinary = True
            request.ContentLength = exportData.Length
            Using requestStream = request.GetRequestStream()
                requestStream.Write(exportData, 0, exportData.Length)
            End Using
            Using response = DirectCast(request.GetResponse(), FtpWebResponse)
                _exportResult.Message = "Export Successful."
                _exportResult.Successful = True
            End Using

        Catch ex As WebException
            _errorMessage = ex.Message
            _exportResult.Message = String.Format("Unable to send the export to FTP Host {0}.", _ftpCredentials.Address)
            _exportResult.ErrorMessages.Add(ex.Message)
            _exportResult.Successful = False
        Catch ex As Exception
            _errorMessage = ex.Message
            _exportResult.Successful = False
            _exportResult.Message = ex.Message
        End Try

        Return _exportResult
    End Function
End Class
End Namespace
