' Data file field identifiers. DocumentId is the only member and equals 1.
Namespace BrateNo.Common.Enums
    Public Enum DataFileField
        DocumentId = 1
    End Enum

End Namespace
