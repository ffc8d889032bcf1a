' Data holder for a state entry; the combined abbreviation-and-name strings are settable
' properties, not computed from Abbreviation and Name.
Namespace BrateNo.Common.POCO.Lookups
Public Class StateDropDownItem
    Public Property Abbreviation As String
    Public Property EntryText As String
    Public Property Name As String
    Public Property StateId As Integer
    Public Property AbbreviationAndName As String
    Public Property AbbreviationAndNameCaps As String
End Class
End Namespace
