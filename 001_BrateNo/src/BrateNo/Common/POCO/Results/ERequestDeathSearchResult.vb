' Holds one death-record search hit: name, gender and SSN beside nullable death and recording
' dates, with the shared document columns nested in Document.
Namespace BrateNo.Common.POCO.Results
Public Class ERequestDeathSearchResult
    Public Property Document As ERequestSearchResult
    Public Property DeathDate As Date?
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property Gender As String
    Public Property SSN As String
    Public Property RecordedOn As Date?
    Public Property Suffix As String
    Public Property BirthAndDeathId As Integer
End Class
End Namespace
