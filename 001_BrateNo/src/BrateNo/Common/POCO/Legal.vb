Imports BrateNo.Common.Interfaces

Namespace BrateNo.Common.POCO
    ''' <summary>
    ''' One legal description of a document as the forms, reports and exports show it, with its
    ''' city and subdivision by id and by name.
    ''' </summary>
    Public Class Legal
        Implements IProtectedLegal, IProtectedCity, IProtectedSubdivision

        Public Property DocumentId As Integer
        Public Property Block As String Implements IProtectedLegal.Block
        Public Property Lot As String Implements IProtectedLegal.Lot
        Public Property AbstractNumber As String Implements IProtectedLegal.AbstractNumber
        Public Property SurveyName As String Implements IProtectedLegal.SurveyName
        Public Property Township As String
        Public Property Range As String
        Public Property Section As String
        Public Property Legal As String
        Public Property LegalCompare As String
        Public Property Notes As String
        Public Property Custom1 As String
        Public Property Custom2 As String
        Public Property Custom3 As String
        Public Property Page As Integer
        Public Property CityId As Integer? Implements IProtectedCity.CityId
        Public Property CityName As String
        Public Property SubdivisionId As Integer? Implements IProtectedSubdivision.SubdivisionId
        Public Property SubdivisionName As String
    End Class

    ''' <summary>
    ''' A legal as one line of the documents grid.
    ''' </summary>
    Public Class LegalRow
        Public Property DocumentId As Integer
        Public Property Block As String
        Public Property Lot As String
        Public Property Township As String
        Public Property Range As String
        Public Property Section As String
        Public Property CityName As String
        Public Property SubdivisionName As String
        Public Property Notes As String
    End Class
End Namespace
