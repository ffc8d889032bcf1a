' Sets the FTP data type: ASCII is 1 and Binary follows as 2.
Namespace AlbeTec.Enums

    Public Enum FTPFileTransferType
        ASCII = 1
        Binary
    End Enum

End Namespace
