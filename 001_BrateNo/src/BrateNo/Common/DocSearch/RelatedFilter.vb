' Related-document lookup values; each one starts as an empty string, never as Nothing.
Namespace BrateNo.Common.DocSearch
Public Class RelatedFilter
    Public Property DocNumber As String = String.Empty
    Public Property Book As String = String.Empty
    Public Property Page As String = String.Empty
    Public Property VolCert As String = String.Empty
End Class
End Namespace
