' Plain data holder for one birth or death document, with identifiers for the document and its
' instrument, recording and document dates, and the person's parents, gender, SSN, birth and death
' dates and birthplace.
Namespace BrateNo
Public Class BirthDeathRecord
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property InstrumentName As String
    Public Property InstrumentID As Integer
    ''' <summary>
    ''' Dates are Nullable so that any of them can be left unset instead of holding a default
    ''' DateTime.
    ''' </summary>
    Public Property RecordDateTime As Nullable(Of DateTime)
    Public Property Name As String
    Public Property DocumentDate As Nullable(Of DateTime)
    Public Property Mother As String
    Public Property Father As String
    Public Property Gender As String
    Public Property SSN As String
    Public Property BirthDate As Nullable(Of DateTime)
    Public Property DeathDate As Nullable(Of DateTime)
    Public Property CityBirth As String
    Public Property CountyBirth As String
End Class
End Namespace
