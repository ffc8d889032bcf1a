' Book and page search values, with VolCert, all held as strings.
Namespace BrateNo.Common.DocSearch
Public Class BookPageFilter
    Public Property VolCert As String
    Public Property Book As String
    Public Property Page As String
End Class
End Namespace
