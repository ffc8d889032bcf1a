Imports BrateNo.Common.Enums
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports BrateNo.Processors

''' <summary>
''' Wraps FieldOptionProcessor to read and save form field options. The processor is created on
''' first use and reused for the life of this instance.
''' </summary>
Public Class FieldOptionService

    Private _fieldOptionProcessor As Lazy(Of FieldOptionProcessor)
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Creates a new FieldOptionService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Creates a new FieldOptionService. Outside of automated testing, all processors should be created via this constructor using Unity.
    ''' </summary>
    ''' <param name="connectionString">The connection string to the databased used for the service.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeProcessors()
        ' The lambda reads _connectionString only when Value is first read, so the processor is
        ' built by the first GetFieldOptions or SaveFieldOptions call.
        _fieldOptionProcessor = New Lazy(Of FieldOptionProcessor)(Function() _LoadFieldOptionProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadFieldOptionProcessor() As FieldOptionProcessor
        ' Nothing, empty and whitespace-only strings all fall back to the processor's
        ' parameterless constructor.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New FieldOptionProcessor()
        End If

        Return New FieldOptionProcessor(_connectionString)
    End Function

    ''' <summary>
    ''' Gets the Field Options for a specific Form.
    ''' </summary>
    ''' <param name="formID">Passes the from ID used to get the options.</param>
    ''' <returns>returns a list of type FieldOption.</returns>
    ''' <remarks>Gets the Field Options for a specific Form.</remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Function GetFieldOptions(formID As Integer) As List(Of FieldOption)
        Return _fieldOptionProcessor.Value.GetFieldOptions(formID)
    End Function

    ''' <summary>
    ''' Saves the Field Options.
    ''' </summary>
    ''' <param name="options">Passes the options to be saved.</param>
    ''' <remarks>Saves the Field Options.</remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Wrapper)>
    Public Sub SaveFieldOptions(options As List(Of FieldOption))
        _fieldOptionProcessor.Value.SaveFieldOptions(options)
    End Sub

End Class
