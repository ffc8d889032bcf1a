' Navigation directions. None is implicitly 0 and the default, and First through Last are 1 to 4.
Namespace BrateNo.Common.Enums
    Public Enum DocumentNavigationDirection
        None
        First = 1
        Previous
        [Next]
        Last
    End Enum
End Namespace
