' Holds a state's ID, abbreviation and name, plus combined display strings; the caller fills in
' every property.
Namespace AlbeTec.POCO.Lookups
    Public Class StateDropDownItem
        Public Property Abbreviation As String
        Public Property EntryText As String
        Public Property Name As String
        Public Property StateId As Integer
        Public Property AbbreviationAndName As String
        Public Property AbbreviationAndNameCaps As String
    End Class
End Namespace
