' Names the match modes a text search can use: prefix, suffix, substring or exact.
Namespace BrateNo
Public Class SearchEnums
    Public Enum StringSearchTypes
        StartsWith
        EndsWith
        Contains
        [Equals]
    End Enum
End Class
End Namespace
