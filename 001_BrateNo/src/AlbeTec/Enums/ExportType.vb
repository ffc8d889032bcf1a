' Chooses an export channel; the numbers are explicit and out of order, so keep them when
' rearranging.
Namespace AlbeTec.Enums
    Public Enum ExportType
        None = 0
        FTP = 3
        SFTP = 4
        Service = 1
        Other = 2
        Email = 5
    End Enum
End Namespace
