' Holds one legal description of a document, with section, lot, subdivision and city fields plus
' validation flags. The oz property normalizes the quarter and sixteenth sections, and
' LegalCompare turns that text into an Int64 through PatternProvider.
Namespace BrateNo.Common.POCO.DataIntegrationWizard
Public Class Legal


    Public Property QuarterSection As String
    Public Property SixteenthSection As String
    Public Property CityId As Integer?
    Public Property SubdivisionId As Integer?
    Public Property Block As String
    Public Property Lot As String
    Public Property Township As String
    Public Property Section As String
    Public Property Range As String
    Public Property Notes As String
    Public Property SortOrder As Integer?
    Public Property AbstractNumber As Integer?
    Public Property SurveyName As String
    Public Property Custom1 As String
    Public Property Custom2 As String
    Public Property Custom3 As String
    Public Property DocumentId As Integer
    Public Property SubdivisionName As String
    Public Property CityName As String
    Public Property Legal As String


    Public ReadOnly Property oz As String
        Get
            ' The quarter text comes first with no separator, so "NE" and "SW" give "NE4SW4".
            Return _FixSection(QuarterSection) + _FixSection(SixteenthSection)
        End Get
    End Property

    ''' <summary>
    ''' Appends 4 after each NE, NW, SE or SW, so "NE SW" becomes "NE4 SW4". Blank or Nothing input
    ''' yields an empty string, and input already holding "NE4" becomes "NE44".
    ''' </summary>
    Private Shared Function _FixSection(value As String) As String
        Dim result = String.Empty
        If Not String.IsNullOrWhiteSpace(value) Then
            result = value
            result = result.Replace("NE", "NE4")
            result = result.Replace("NW", "NW4")
            result = result.Replace("SE", "SE4")
            result = result.Replace("SW", "SW4")
        End If
        Return result
    End Function

    Public ReadOnly Property LegalCompare As Int64
        Get
            ' A new provider is created on each read, so the value is recomputed every time.
            Dim provider As New BrateNo.LegalUtil.PatternProvider
            Return provider.GetPattern(oz).ToInt64
        End Get
    End Property

    Public Property MappedSubdivision As String
    Public Property CitySubdivisionValidityChecked As Boolean
    Public Property HasInvalidCitySubdivisionCombination As Boolean

End Class
End Namespace
