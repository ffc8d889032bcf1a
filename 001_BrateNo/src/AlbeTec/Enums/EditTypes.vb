' States the editing state of a record, numbered 1 to 4 with Unknown last.
Namespace AlbeTec.Enums

    Public Enum EditTypes
        IsNew = 1
        Edit
        Locked
        Unknown
    End Enum

End Namespace
