' Passes error-log writes through to a data access object that is built lazily on first use. That
' object gets the constructor's connection string, or its own parameterless constructor when none
' was given.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Core.Interfaces
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL

''' <summary>
''' Processes error log related operations.
''' </summary>
Public Class ErrorLogProcessor

    ''' <summary>
    ''' Lazy, so no data access object exists until AddErrorLog or LogEmail first reads Value.
    ''' </summary>
    Private _errorLogDal As Lazy(Of ErrorLogDal)

    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New(connectionString As String)
        ' The lazy factory reads this field only when Value is first read, after construction has
        ' finished.
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Sub _InitializeDals()
        _errorLogDal = New Lazy(Of ErrorLogDal)(Function() _LoadErrorLogDal)

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Function _LoadErrorLogDal() As ErrorLogDal
        ' A null, empty or whitespace-only string, such as "  ", falls back to New ErrorLogDal().
        Return If(String.IsNullOrWhiteSpace(_connectionString),
                   New ErrorLogDal(),
                   New ErrorLogDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.LoggingCode)>
    Public Sub AddErrorLog(ByRef newError As ErrorLogEntity)
        ' ByRef hands over the caller's variable, so a reassignment made by the data access object
        ' reaches the caller.
        _errorLogDal.Value.AddErrorLog(newError)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.HandlingCode)>
    Public Sub LogEmail(errorLogId As Integer)
        _errorLogDal.Value.LogEmail(errorLogId)
    End Sub

End Class
