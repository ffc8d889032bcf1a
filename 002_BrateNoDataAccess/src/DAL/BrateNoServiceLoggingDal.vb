Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities.BrateNoServiceLogging
Imports BrateNo.DataAccess.Data

Namespace DAL
''' <summary>
''' BrateNoServiceLogging Data Access Layer
''' </summary>
Public Class BrateNoServiceLoggingDal
    Private ReadOnly _connectionString As String

    ''' <summary>
    ''' Construct A DAL Using The Default Connection String
    ''' from My.Settings
    ''' </summary>
    <ExcludeFromCodeCoverageAttribute>
    Public Sub New()
        ' Log entries go to the separate service logging database, not the primary one the other
        ' DALs use.
        _connectionString = My.Settings.ServiceLoggingConnectionString
    End Sub

    ''' <summary>
    ''' Construct A DAL With A Specific Connection String
    ''' </summary>
    <ExcludeFromCodeCoverageAttribute>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
    End Sub

    ''' <summary>
    ''' AddServiceLogEntry
    ''' </summary>
    Public Sub AddServiceLogEntry(ByVal serviceLog As EventLogEntity)
        ' Each entry gets its own short-lived context, so a log write commits independently of any
        ' main-database work.
        Using dbContext As New BrateNoServiceLoggingDataContext(_connectionString)
            dbContext.EventLogEntities.Add(serviceLog)
            dbContext.SaveChanges()
        End Using
    End Sub

End Class
End Namespace
