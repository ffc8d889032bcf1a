' Data holder for a license id and a flag, defaulting to 0 and False.
Namespace BrateNo.Common.Events.Args

    Public Class MarriageLicenseValidationEventArgs

        Public Sub New()
        End Sub

        Public Property ContinueSelected As Boolean
        Public Property MarriageLicenseId As Integer

    End Class

End Namespace
