' Bundles a department id with a flag allowing images to be emailed.
Namespace BrateNo.Classes
Public Class DocumentSearchResultsInitiializationInfo

    Public Property BirthDepartmentId As Integer
    Public Property CanEmailImages As Boolean

End Class
End Namespace
