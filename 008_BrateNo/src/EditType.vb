Namespace BrateNo
''' <summary>
''' Identifies the edit type.
''' </summary>
''' <remarks></remarks>
Public Enum EditType
    ''' <summary>
    ''' Numbering starts at 1, so an unset EditType (0) matches no member.
    ''' </summary>
    IsNew = 1
    Edit = 2
    Locked = 3
    Unknown = 4
End Enum
End Namespace
