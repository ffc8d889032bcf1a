' Chooses passive (1) or active (2) FTP connection mode; zero matches neither.
Namespace AlbeTec.Enums
    Public Enum FTPMode
        Passive = 1
        Active
    End Enum
End Namespace
