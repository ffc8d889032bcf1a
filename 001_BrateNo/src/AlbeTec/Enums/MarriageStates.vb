' Supported marriage states; 3 is skipped, so Washington is 4 and Michigan is 8.
Namespace AlbeTec.Enums
    Public Enum MarriageStates
        None
        Colorado = 1
        Missouri
        Washington = 4
        Wyoming
        Minnesota
        Texas
        Michigan
    End Enum
End Namespace
