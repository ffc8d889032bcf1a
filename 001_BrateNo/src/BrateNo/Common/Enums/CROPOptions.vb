' Enumerates crop choices, numbered implicitly 0 to 3 in declaration order.
Namespace BrateNo.Common.Enums
    Public Enum CropOptions
        Original
        Letter
        Legal
        FreeForm
    End Enum
End Namespace
