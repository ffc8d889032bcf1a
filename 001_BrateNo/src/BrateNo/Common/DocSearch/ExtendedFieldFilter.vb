' Pairs an extended field ID with the string value to match.
Namespace BrateNo.Common.DocSearch
Public Class ExtendedFieldFilter
    Public Property ID As Integer
    Public Property Value As String
End Class
End Namespace
