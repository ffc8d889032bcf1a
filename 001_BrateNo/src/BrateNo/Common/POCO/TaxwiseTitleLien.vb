' Holds one title lien's id, three text lines, release flag and time, and notes, all as strings.
Namespace BrateNo.Common.POCO
<Serializable>
Public Class TaxwiseTitleLien

    Public Property LienId As String
    Public Property Line1 As String
    Public Property Line2 As String
    Public Property Line3 As String
    Public Property Released As String
    Public Property ReleaseDateTime As String
    Public Property Notes As String

End Class

End Namespace
