' Plain data holder for one legal description, with subdivision fields (city, block, lot) beside
' survey fields (township, range, section, abstract number, survey name).
Namespace BrateNo.Common.Entities.iDocCounty
''' <summary>
''' Needed for runtime serializers that check this attribute, such as BinaryFormatter, which throw
''' on types that lack it.
''' </summary>
<Serializable()>
Public Class LegalEntity

    Public Property LegalId As Integer
    Public Property DocumentId As Integer?
    Public Property City As String
    Public Property Subdivision As String
    Public Property Block As String
    Public Property Lot As String
    Public Property Township As String
    Public Property Range As String
    Public Property Section As String
    Public Property Legal As String
    Public Property LegalCompare As Nullable(Of Long)
    Public Property Notes As String
    Public Property Custom1 As String
    Public Property Custom2 As String
    Public Property Custom3 As String
    Public Property Sort As Integer?
    Public Property AbstractNumber As Nullable(Of Integer)
    Public Property SurveyName As String
End Class
End Namespace
