' Export transports with explicit values. Numeric order differs from declaration order: Service is
' 1, Other 2, FTP 3, SFTP 4.
Namespace BrateNo.Common.Enums
    Public Enum ExportType
        None = 0
        FTP = 3
        SFTP = 4
        Service = 1
        Other = 2
        Email = 5
    End Enum
End Namespace
