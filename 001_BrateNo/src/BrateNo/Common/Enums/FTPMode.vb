' FTP connection modes. Passive is 1 and Active 2, so zero names neither.
Namespace BrateNo.Common.Enums
    Public Enum FTPMode
        Passive = 1
        Active
    End Enum
End Namespace
