' FTP transfer types. ASCII is 1 and Binary 2, so zero names neither.
Namespace BrateNo.Common.Enums
    Public Enum FTPFileTransferType
        [ASCII] = 1
        [Binary]
    End Enum
End Namespace
