' Looks up the business registration id for a document id by forwarding the call to a
' BusinessRegistrationProcessor that is only built on first use. The constructor decides whether
' that processor receives a connection string. Both constructors must run _InitializeProcessors
' before any public call, because the Lazy field is otherwise Nothing.
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Processors

Public Class BusinessRegistrationService
#Region "Private Member Variables"

    Private _businessRegistrationProcessor As Lazy(Of BusinessRegistrationProcessor)

    ''' <summary>
    ''' Stays empty with the parameterless constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region "Constructors"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Public Sub New(connectionString As String)
        Me._connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region "Initialization Routines"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Sub _InitializeProcessors()
        ' The lambda reads _connectionString only when Value is first read, so the constructor's
        ' assignment is already in place.
        _businessRegistrationProcessor = New Lazy(Of BusinessRegistrationProcessor)(Function() _LoadBusinessRegistrationProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Initialization)>
    Private Function _LoadBusinessRegistrationProcessor() As BusinessRegistrationProcessor
        Dim retVal As BusinessRegistrationProcessor

        ' Nothing, empty or whitespace such as "  " falls back to the processor's default
        ' constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            retVal = New BusinessRegistrationProcessor
        Else
            retVal = New BusinessRegistrationProcessor(_connectionString)
        End If
        Return retVal
    End Function

#End Region

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.PassThrough)>
    Public Function GetBusinessRegistrationIdByDocumentId(documentId As Integer) As Integer
        ' The first call builds the processor, and later calls reuse that same instance.
        Return _businessRegistrationProcessor.Value.GetBusinessRegistrationIdByDocumentId(documentId)
    End Function

#End Region

End Class
