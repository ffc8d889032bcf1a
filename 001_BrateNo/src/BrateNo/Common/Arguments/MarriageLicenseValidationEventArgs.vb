' Carries a marriage license id and whether continue was selected during validation.
Namespace BrateNo.Common.Arguments
    Public Class MarriageLicenseValidationEventArgs
        Public Property ContinueSelected As Boolean
        Public Property MarriageLicenseId As Integer
    End Class
End Namespace
