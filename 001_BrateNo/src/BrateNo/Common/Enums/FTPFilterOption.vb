Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' FTP Service v6: New Option - Used for Filter to make sure files cannot be exported more than once.
    ''' </summary>
    Public Enum FTPFilterOption
        ''' <summary>
        ''' Same members and values as ExportFilterOptions. Archive is 0, so an unset filter reads
        ''' as Archive.
        ''' </summary>
        Archive
        Validated
        None
    End Enum
End Namespace
