' Holds the connection-string network library value that selects TCP/IP sockets.
Namespace BrateNo.Common.Constants
    Public Module SystemConstants
        Public Const TCP_NETWORK_LIBRARY As String = "DBMSSOCN"
    End Module
End Namespace
