' Holds one birth-record search hit: name, gender and parent fields beside nullable birth and
' recording dates, with the shared document columns nested in Document.
Namespace BrateNo.Common.POCO.Results
Public Class ERequestBirthSearchResult
    Public Property Document As ERequestSearchResult
    Public Property BirthDate As Date?
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property Gender As String
    Public Property Parent1 As String
    Public Property Parent2 As String
    Public Property RecordedOn As Date?
    Public Property Suffix As String
    Public Property BirthAndDeathId As Integer
End Class
End Namespace
