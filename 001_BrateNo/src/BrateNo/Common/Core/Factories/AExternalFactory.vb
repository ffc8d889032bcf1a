Imports BrateNo.Common.Enums

Namespace BrateNo.Common.Core.Factories
    ''' <summary>
    ''' Base of the factories that send exports to, or receive items from, an outside system.
    ''' </summary>
    Public MustInherit Class AExternalFactory

        Protected Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Protected ReadOnly Property ConnectionString As String

        Public MustOverride ReadOnly Property ErrorMessage As String

        Public MustOverride Function Receive(Of TypeToReceive)(itemToReceive As TypeToReceive) As AResult

        Public MustOverride Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType) As AExportResult

        Public MustOverride Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType, mode As FTPMode) As AExportResult

        Public MustOverride Function Send(Of TypeToSend)(itemToSend As TypeToSend, type As ExternalFactoryConversionType, mode As FTPMode, port As Integer) As AExportResult

    End Class

    ''' <summary>The result of an export sent by FTP or SFTP.</summary>
    Public Class ExportFtpResult : Inherits AExportResult
    End Class

    ''' <summary>Where and as whom an FTP/SFTP export signs in.</summary>
    Public Class FTPCredential
        Public Property Address As String
        Public Property Username As String
        Public Property Password As String
        ''' <summary>Path of a private key file; blank for password sign-in.</summary>
        Public Property SshKey As String
        Public Property DefaultDirectory As String
    End Class
End Namespace
