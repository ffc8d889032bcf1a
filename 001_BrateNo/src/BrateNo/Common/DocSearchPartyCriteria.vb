' One party search term: a name, a party type stored as an integer, and a search type.
Imports BrateNo.Common.Enums

Namespace BrateNo.Common
Public Class DocSearchPartyCriteria
    Public Property PartyName As String
    Public Property PartyType As Integer
    Public Property SearchType As SearchTypes
End Class
End Namespace
