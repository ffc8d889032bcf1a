Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO.Results
Imports BrateNo.Processors

''' <summary>
''' Wraps ErrorLogProcessor. AddExceptionErrorLog builds the entity from an exception so callers
''' need not fill the fields themselves.
''' </summary>
Public Class ErrorLogService
    Private _errorLogProcessor As Lazy(Of ErrorLogProcessor)
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Creates a new ErrorLogService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Creates a new ErrorLogService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    ''' <param name="connectionString">The connection string to the databased used for the service.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeProcessors()
        _errorLogProcessor = New Lazy(Of ErrorLogProcessor)(Function() _LoadErrorLogProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadErrorLogProcessor() As ErrorLogProcessor
        ' Nothing, empty and whitespace-only strings all fall back to the processor's
        ' parameterless constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ErrorLogProcessor()
        End If

        Return New ErrorLogProcessor(_connectionString)
    End Function

    ''' <summary>
    ''' Adds a ErrorLog Entity to the database.
    ''' </summary>
    ''' <param name="newErrorLog">The ErrorLog entity containing data to be added to the database.</param>
    ''' <remarks>If the addition is successful, the ExceptionLogId is set and the entity is updated by reference.</remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub AddErrorLog(ByRef newErrorLog As ErrorLogEntity)
        _errorLogProcessor.Value.AddErrorLog(newErrorLog)
    End Sub

    ''' <summary>
    ''' Updates the field EmailSent on the ErrorLog.
    ''' </summary>
    ''' <param name="errorLogId">The ID of the ErrorLog to update.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub LogEmail(errorLogId As Integer)
        _errorLogProcessor.Value.LogEmail(errorLogId)
    End Sub

    ''' <summary>
    ''' Gets a list of ErrorLogResults.
    ''' </summary>
    ''' <param name="errorLogCriteria">an ErrorLogCriteria with filters for searching the database.</param>
    ''' <returns>A List of ErrorLogResults.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Function GetErrorLogResult(errorLogCriteria As ErrorLogCriteria) As List(Of ErrorLogResult)
        Return _errorLogProcessor.Value.GetErrorLogResult(errorLogCriteria)
    End Function

    ''' <summary>
    ''' AddExceptionErrorLog
    ''' Simplifies process of logging exceptions by handling the wrapping of the exception in the entity.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub AddExceptionErrorLog(ex As Exception, username As String, machineName As String, emailSent As Boolean)
        ' ex must not be Nothing. Reading its members below would throw before anything is logged.
        Dim errorEntity As New ErrorLogEntity
        ' Now is local machine time, not UTC.
        errorEntity.DateStamp = Now
        errorEntity.EmailSent = emailSent
        ' ex.ToString() holds the type, message, stack trace and any inner exceptions, so this
        ' field gets more than ex.StackTrace alone.
        errorEntity.StackTrace = ex.ToString()
        errorEntity.UserName = username
        errorEntity.Workstation = machineName
        ' Gives the namespace-qualified name, for example System.InvalidOperationException.
        errorEntity.ExceptionType = ex.GetType().ToString()
        errorEntity.ExceptionMessage = ex.Message
        ' The entity is local, so any id the processor sets on it is not returned to the caller.
        _errorLogProcessor.Value.AddErrorLog(errorEntity)
    End Sub
End Class
