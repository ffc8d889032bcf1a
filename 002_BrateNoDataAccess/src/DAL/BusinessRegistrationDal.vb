' Stores business registrations and finds a registration ID from its document ID. AddRegistration
' either opens its own context from the stored connection string or uses one the caller supplies.
' Both paths then go through one private helper that adds the entity and saves it.
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data
Imports System.Linq.Expressions

Namespace DAL
''' <summary>
''' Business Registration Data Access Layer
''' </summary>
Public Class BusinessRegistrationDal
    Private ReadOnly _connectionString As String

    ''' <summary>
    ''' Construct A DAL Using The Default Connection String
    ''' from My.Settings
    ''' </summary>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub New()
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    ''' <summary>
    ''' Construct A DAL With A Specific Connection String
    ''' </summary>
    <Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' AddRegistration
    ''' </summary>
    Public Sub AddRegistration(ByVal newRegistration As BusinessRegistrationEntity,
                               ByVal outsideContext As BrateNoDataContext)
        ' With no context passed in, one is created and disposed here; a supplied context stays
        ' with the caller, who may reuse it.
        If outsideContext Is Nothing Then
            Using dbContext As New BrateNoDataContext(_connectionString)
                _AddRegistration(newRegistration, dbContext)
            End Using
        Else
            _AddRegistration(newRegistration, outsideContext)
        End If
    End Sub

    ''' <summary>
    ''' GetBusinessRegistrationIdByDocumentId
    ''' </summary>
    Public Function GetBusinessRegistrationIdByDocumentId(ByVal documentId As Integer) As Integer
        Dim businessRegistrationId As Integer
        Using dbContext As New BrateNoDataContext(_connectionString)
            ' SingleOrDefault yields 0 when no registration matches the document ID and throws if
            ' several match.
            businessRegistrationId = dbContext.BusinessRegistrationEntities.Where(Function(busRegEntity) busRegEntity.DocumentID = documentId).Select(Function(busRegEntity) busRegEntity.BusinessRegistrationID).SingleOrDefault()
        End Using
        Return businessRegistrationId
    End Function

    Private Sub _AddRegistration(ByVal newRegistration As BusinessRegistrationEntity, ByVal dbContext As BrateNoDataContext)
        dbContext.BusinessRegistrationEntities.Add(newRegistration)
        ' Saving here also commits any other pending changes on a shared outside context.
        dbContext.SaveChanges()
    End Sub

End Class
End Namespace
