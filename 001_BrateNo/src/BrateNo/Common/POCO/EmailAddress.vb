' Pairs an address string with the text shown alongside it.
Namespace BrateNo.Common.POCO
Public Class EmailAddress
    Public Property EmailAddress As String
    Public Property DisplayText As String
End Class
End Namespace
