' Pairs a description with a release version; the only constructor requires both values.
Namespace BrateNo.Common.POCO
Public Class DBUpdate
    Public Property Description As String
    Public Property ReleaseVersion As String

    Public Sub New(displayMessage As String, relVersion As String)
        Description = displayMessage
        ReleaseVersion = relVersion
    End Sub
End Class
End Namespace
