' Validates user credentials and checks user authorization by forwarding each request to a
' SecurityProcessor that is created only on first use. Both public methods check their two string
' arguments before touching the processor. The connection string given at construction, if any,
' decides which processor constructor is used.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Processors

Public Class SecurityService
    Private _securityProcessor As Lazy(Of SecurityProcessor)
    Private ReadOnly _connectionString As String

#Region "Constructor"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsUserAuthorized(username As String, securityKey As String) As Boolean
        Argument.IsNotNullOrWhiteSpace(username, NameOf(username))
        Argument.IsNotNullOrWhiteSpace(securityKey, NameOf(securityKey))

        Return _securityProcessor.Value.IsUserAuthorized(username, securityKey)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function IsValidUser(username As String, password As String) As Boolean
        Argument.IsNotNullOrWhiteSpace(username, NameOf(username))
        Argument.IsNotNullOrWhiteSpace(password, NameOf(password))

        Return _securityProcessor.Value.IsValidUser(username, password)
    End Function

#End Region

#Region "Private Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' A Lazy(Of T) built from a factory is thread-safe by default, so concurrent first calls
        ' share one processor. If the factory throws, that exception is cached and rethrown on
        ' every later Value access.
        _securityProcessor = New Lazy(Of SecurityProcessor)(Function() _LoadSecurityProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadSecurityProcessor() As SecurityProcessor
        ' Nothing, empty or whitespace-only input falls back to the processor's parameterless
        ' constructor. This includes the Nothing that the parameterless constructor leaves in the
        ' field.
        If Not String.IsNullOrWhiteSpace(_connectionString) Then
            Return New SecurityProcessor(_connectionString)
        Else
            Return New SecurityProcessor()
        End If
    End Function

#End Region

End Class
