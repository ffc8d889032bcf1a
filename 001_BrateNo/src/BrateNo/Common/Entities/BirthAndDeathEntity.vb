' Holds one birth or death record tied to a document by DocumentID, with names, birth and death
' details, burial place and marital status as plain settable properties.
Namespace BrateNo.Common.Entities
Public Class BirthAndDeathEntity
    ''' <summary>
    ''' Starts most text fields as empty strings so callers can read or concatenate them without
    ''' null checks; Mother, Father and RecordType are not set here and start as Nothing.
    ''' </summary>
    Public Sub New()
        Me.FirstName = String.Empty
        Me.MiddleName = String.Empty
        Me.LastName = String.Empty
        Me.SurvivingSpouseName = String.Empty
        Me.Gender = String.Empty
        Me.SSN = String.Empty
        Me.CityBirth = String.Empty
        Me.CountyBirth = String.Empty
        Me.PlaceOfDeath = String.Empty
        Me.Cemetery = String.Empty
        Me.Plot = String.Empty
        Me.Informant = String.Empty
        Me.Suffix = String.Empty
    End Sub
    Public Property BirthDeathID As Integer
    Public Property DocumentID As Integer
    Public Property Mother As String
    Public Property Father As String
    Public Property Gender As String
    Public Property SSN As String
    ''' <summary>
    ''' Both dates are nullable, so a record can lack either one.
    ''' </summary>
    Public Property BirthDate As Date?
    Public Property DeathDate As Date?
    Public Property CityBirth As String
    Public Property CountyBirth As String
    Public Property RecordType As String
    Public Property FirstName As String
    Public Property MiddleName As String
    Public Property LastName As String
    Public Property PlaceOfDeath As String
    Public Property Cemetery As String
    Public Property Plot As String
    Public Property Informant As String
    Public Property Suffix As String
    Public Property MaritalStatusID As Integer
    Public Property SurvivingSpouseName As String
    Public Property MaritalStatusEntity As MaritalStatusEntity
End Class
End Namespace
