' Four independent flags, all False by default, choosing which incrementals to reset.
Namespace BrateNo.Common.Arguments
Public Class ResetIncrementalsArgs

    Public Property ResetDepartments As Boolean
    Public Property ResetPT55 As Boolean
    Public Property ResetVitals As Boolean
    Public Property ResetMarriage As Boolean

End Class
End Namespace
