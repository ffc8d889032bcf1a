' Plain data holder for a legal property description, with no behavior: subdivision, city, block
' and lot or township, range and section, plus text, notes, custom fields and ordering.
Namespace BrateNo.Common.Entities
Public Class LegalEntity

    Public Property LegalId As Integer

    Public Property DocumentId As Integer?
    Public Property CityId As Integer? = 0
    ''' <summary>
    ''' Both the related objects and their ids are stored, and nothing here keeps them in agreement.
    ''' </summary>
    Public Property SubdivisionEntity As SubdivisionEntity
    Public Property CityEntity As CityEntity
    Public Property SubdivisionId As Integer? = 0
    Public Property Block As String = String.Empty
    Public Property Lot As String = String.Empty
    Public Property Township As String = String.Empty
    Public Property Range As String = String.Empty
    Public Property Section As String = String.Empty

    ''' <summary>
    ''' With no initializer, Legal starts as Nothing, unlike the other strings.
    ''' </summary>
    Public Property Legal As String
    Public Property LegalCompare As Long? = 0
    Public Property Notes As String = String.Empty
    Public Property Custom1 As String = String.Empty
    Public Property Custom2 As String = String.Empty
    Public Property Custom3 As String = String.Empty
    Public Property Page As Integer? = 0
    Public Property SortOrder As Integer?
    Public Property AbstractNumber As Integer?
    Public Property SurveyName As String = String.Empty
End Class
End Namespace
