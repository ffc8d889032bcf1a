' Form option kinds. Documents, the only member, is 1.
Namespace BrateNo.Common.Enums
    Public Enum FormOptionType
        Documents = 1
    End Enum
End Namespace
