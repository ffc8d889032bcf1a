' Holds two nullable Boolean options that stay Nothing unless a caller sets them.
Namespace AlbeTec.Criteria
Public Class UserCriteria

    Public Property IncludeAllUserEntry As Boolean?
    Public Property OnlyTrackingPrintsUsers As Boolean?

End Class
End Namespace
