' Holds one birth or death record for a report, with nullable dates and a full name built on read.
Namespace BrateNo.Common.Reports.POCO
Public Class BirthDeathRecordsData
    Public Property DocumentNumber As String
    Public Property InstrumentName As String
    Public Property DocumentDate As Date?
    Public Property RecordDateTime As Date?
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property BirthDate As Date?
    Public Property DeathDate As Date?
    Public Property IsBirth As Integer
    Public Property IsDeath As Integer
    Public Property Suffix As String
    Public Property Sex As String
    Public Property SSN As String
    Public Property DetailField1 As String
    Public Property DetailField2 As String
    Public Property DetailField3 As String
    Public Property DetailField4 As String
    Public ReadOnly Property FullName As String
        Get
            ' In VB a Nothing middle name equals "", so it gives one space: "Ann", Nothing, "Lee"
            ' gives "Ann Lee"; middle "B" with suffix "Jr" gives "Ann B Lee Jr". A blank suffix is
            ' dropped.
            Return FirstName & If(MiddleName = "", " ", " " & MiddleName & " ") & LastName & If(String.IsNullOrWhiteSpace(Suffix), String.Empty, " " & Suffix)
        End Get
    End Property
End Class
End Namespace
