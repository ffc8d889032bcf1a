' Carries three optional string criteria: VolCert, book and page.
Namespace BrateNo
Public Class BookPageFilter
    Public Property VolCert As String
    Public Property Book As String
    Public Property Page As String
End Class
End Namespace
