Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.DataAccess.Data

Namespace DAL
''' <summary>
''' Concealed Pistol License Data Access Layer
''' </summary>
Public Class ConcealedPistolLicenseDal
    Private ReadOnly _connectionString As String

    ''' <summary>
    ''' Construct A DAL Using The Default Connection String
    ''' from My.Settings
    ''' </summary>
    <ExcludeFromCodeCoverageAttribute>
    Public Sub New()
        _connectionString = My.Settings.PrimaryConnectionString
    End Sub

    ''' <summary>
    ''' Construct A DAL With A Specific Connection String
    ''' </summary>
    <ExcludeFromCodeCoverageAttribute>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' AddLicense
    ''' </summary>
    Public Sub AddLicense(ByVal newCPL As ConcealedPistolLicenseEntity,
                          ByVal outsideContext As BrateNoDataContext)
        ' Without an outside context, a new one is opened and disposed around this single save. A
        ' supplied context stays open for the caller.
        If outsideContext Is Nothing Then
            Using dbContext As New BrateNoDataContext(_connectionString)
                _AddLicense(newCPL, dbContext)
            End Using
        Else
            _AddLicense(newCPL, outsideContext)
        End If
    End Sub

    Private Sub _AddLicense(ByVal newCPL As ConcealedPistolLicenseEntity, ByVal dbContext As BrateNoDataContext)
        dbContext.ConcealedPistolLicenseEntities.Add(newCPL)
        ' On a shared context this saves every pending change, not only the new licence. If it
        ' throws, the licence stays added in that context.
        dbContext.SaveChanges()
    End Sub
End Class
End Namespace
