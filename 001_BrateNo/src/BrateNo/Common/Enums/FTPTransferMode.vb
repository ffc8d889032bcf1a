' Transfer protocols. FTP is 0 and the default, and SFTP is 1.
Namespace BrateNo.Common.Enums
    Public Enum FTPTransferMode
        FTP
        SFTP
    End Enum
End Namespace
