' Returns event-log entries for an item by passing a list of item types and an item id to an
' EventLogProcessor that is built lazily on first use. The processor receives the constructor's
' connection string when it is not blank, and uses its parameterless constructor otherwise.
Imports BrateNo.Common.Entities
Imports BrateNo.Processors
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Public Class EventLogService

#Region "Fields"

    Private _eventLogProcessor As Lazy(Of EventLogProcessor)

    ''' <summary>
    ''' Starts as String.Empty, so after the parameterless constructor the loader picks
    ''' EventLogProcessor's default constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

#End Region

#Region "Constructor (Overloads)"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

#End Region

#Region "Private Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeProcessors()
        _eventLogProcessor = New Lazy(Of EventLogProcessor)(Function() _LoadEventLogProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadEventLogProcessor() As EventLogProcessor
        Dim processor As EventLogProcessor

        If String.IsNullOrWhiteSpace(_connectionString) Then
            processor = New EventLogProcessor()
        Else
            processor = New EventLogProcessor(_connectionString)
        End If

        Return processor
    End Function

#End Region

#Region "Public Methods"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Processor)>
    Public Function GetEventLogs(itemTypes As List(Of Integer), itemId As Integer) As List(Of EventLogEntity)

        Dim retList As List(Of EventLogEntity)

        ' The first call here creates the processor. The list it returns is handed back unchanged.
        retList = _eventLogProcessor.Value.GetEventLogs(itemTypes, itemId)

        Return retList

    End Function

#End Region

End Class
