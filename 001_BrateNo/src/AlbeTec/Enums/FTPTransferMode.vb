' Picks the file transfer protocol: FTP is 0 and the default, SFTP is 1.
Namespace AlbeTec.Enums
    Public Enum FTPTransferMode
        FTP = 0
        SFTP
    End Enum
End Namespace
