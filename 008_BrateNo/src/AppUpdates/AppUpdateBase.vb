Namespace BrateNo.AppUpdates
    Public MustInherit Class AppUpdateBase
        ''' <summary>
        ''' Updates run only when this number is higher than the stored update_version option.
        ''' </summary>
        Property Version As Integer
        Property Critical As Boolean

        ''' <summary>
        ''' Does the update; returning false from this function means the update failed.
        ''' </summary>
        Public MustOverride Function Update() As Boolean
    End Class
End Namespace
