' Image kinds. Public is 1, Private 2 and Extra 3, so zero names none.
Namespace BrateNo.Common.Enums
    Public Enum ImageTypes
        [Public] = 1
        [Private]
        Extra
    End Enum
End Namespace
