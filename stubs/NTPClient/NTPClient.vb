' Stands in for the NTPClient library: asks a time server for the time by SNTP (RFC 4330).
' The server is the one the appSettings key "NtpServer" names ("host" or "host:port"), not the
' one the caller passes, so no run reaches a server the code names. With no server set, or
' when the server does not answer, Connect throws and the callers use the local clock.
Imports System.Configuration
Imports System.Net
Imports System.Net.Sockets

Namespace NTPClient

    Public Class NTPClient

        Private Const NTP_PORT As Integer = 123
        Private Const TIMEOUT_MS As Integer = 3000
        Private Shared ReadOnly _ntpEpoch As New DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc)

        Private ReadOnly _requestedHost As String

        Public Sub New(host As String)
            _requestedHost = host
        End Sub

        ''' <summary>The server's transmit time of the last answer, in local time.</summary>
        Public ReadOnly Property TransmitTimestamp As DateTime

        ''' <summary>
        ''' Queries the time server. The system clock is never set, whatever updateSystemTime says.
        ''' </summary>
        Public Sub Connect(updateSystemTime As Boolean)
            Dim setting = ConfigurationManager.AppSettings("NtpServer")
            If String.IsNullOrWhiteSpace(setting) Then
                Throw New InvalidOperationException($"No time server is set (appSettings NtpServer); {_requestedHost} is not asked.")
            End If

            Dim host = setting.Trim()
            Dim port = NTP_PORT
            Dim colon = host.LastIndexOf(":"c)
            If colon > 0 Then
                port = CInt(host.Substring(colon + 1))
                host = host.Substring(0, colon)
            End If

            Dim request(47) As Byte
            request(0) = &H1B   ' no leap warning, version 3, client mode
            Using udp As New UdpClient()
                udp.Client.ReceiveTimeout = TIMEOUT_MS
                udp.Connect(host, port)
                udp.Send(request, request.Length)
                Dim remote As New IPEndPoint(IPAddress.Any, 0)
                Dim answer = udp.Receive(remote)
                If answer.Length < 48 Then
                    Throw New InvalidOperationException("The time server sent a short answer.")
                End If
                _TransmitTimestamp = _ReadTimestamp(answer, 40).ToLocalTime()
            End Using
        End Sub

        Private Shared Function _ReadTimestamp(data As Byte(), offset As Integer) As DateTime
            Dim seconds As ULong = 0
            Dim fraction As ULong = 0
            For i = 0 To 3
                seconds = (seconds << 8) Or data(offset + i)
                fraction = (fraction << 8) Or data(offset + 4 + i)
            Next
            Dim milliseconds = seconds * 1000UL + (fraction * 1000UL) \ &H100000000UL
            Return _ntpEpoch.AddMilliseconds(milliseconds)
        End Function

    End Class

End Namespace
