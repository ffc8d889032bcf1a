' Selects grantee (0) or grantor (1) as the name source.
Namespace BrateNo.Common.Enums
    Public Enum DADSExportVetNameSources
        Grantee
        Grantor
    End Enum
End Namespace
