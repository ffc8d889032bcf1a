' Exposes protected-field operations by handing every call to a ProtectedFieldsProcessor that is
' built only when first needed. The constructors record an optional connection string and set up
' the lazy holder. The first member call then builds the processor, with or without that string,
' and later calls reuse the same instance. Each public method only forwards its arguments and
' returns whatever the processor returns, adding no checks or logic of its own.
Imports System.Reflection
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Interfaces
Imports BrateNo.Processors

Public Class ProtectedFieldsService

    ''' <summary>
    ''' The processor is created once, on first access to Value. The Lazy constructor used here
    ''' defaults to thread-safe execution-and-publication mode, so concurrent first calls still
    ''' build only one instance. If the factory throws, that exception is cached and rethrown on
    ''' later accesses.
    ''' </summary>
    Private _protectedFieldsProcessor As Lazy(Of ProtectedFieldsProcessor)
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used. This makes the factory take its
    ''' no-argument branch.
    ''' </summary>
    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Private Sub _InitializeProcessors()
        ' The lambda captures Me, so the factory reads _connectionString when Value is first
        ' touched, not when the constructor runs.
        _protectedFieldsProcessor = New Lazy(Of ProtectedFieldsProcessor)(Function()
                                                                              Return _LoadProtectedFieldsProcessor()
                                                                          End Function)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleCodeLosesNothing)>
    Private Function _LoadProtectedFieldsProcessor() As ProtectedFieldsProcessor
        ' Nothing, an empty string and a whitespace-only value such as "   " all lead to the
        ' parameterless processor constructor. Any other text is passed on unchanged.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New ProtectedFieldsProcessor
        Else
            Return New ProtectedFieldsProcessor(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedDocumentInterfaceFields(ByRef protectedDocument As IProtectedDocument, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        ' ByRef lets the caller's variable receive any reference assigned to this parameter. The
        ' argument list is passed through in the same order, and all eight Clear methods follow
        ' this pattern for their own interface type.
        _protectedFieldsProcessor.Value.ClearProtectedDocumentInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedDocumentInstrumentInterfaceFields(ByRef protectedDocument As IProtectedDocumentInstrument, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        _protectedFieldsProcessor.Value.ClearProtectedDocumentInstrumentInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedLegalInterfaceFields(ByRef protectedDocument As IProtectedLegal, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        _protectedFieldsProcessor.Value.ClearProtectedLegalInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedGranteeInterfaceFields(ByRef protectedDocument As IProtectedGrantee, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        ' The parameter is named protectedDocument here even though its type is IProtectedGrantee,
        ' matching the other Clear methods.
        _protectedFieldsProcessor.Value.ClearProtectedGranteeInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedGrantorInterfaceFields(ByRef protectedDocument As IProtectedGrantor, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        _protectedFieldsProcessor.Value.ClearProtectedGrantorInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedAssessorNumberInterfaceFields(ByRef protectedDocument As IProtectedAssessorNumber, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        _protectedFieldsProcessor.Value.ClearProtectedAssessorNumberInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedCityInterfaceFields(ByRef protectedDocument As IProtectedCity, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        _protectedFieldsProcessor.Value.ClearProtectedCityInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub ClearProtectedSubdivisionInterfaceFields(ByRef protectedDocument As IProtectedSubdivision, protectedFields As List(Of MelriBexProtectedFieldEntity), propertyInfos() As PropertyInfo, interfaceMap As InterfaceMapping)
        _protectedFieldsProcessor.Value.ClearProtectedSubdivisionInterfaceFields(protectedDocument, protectedFields, propertyInfos, interfaceMap)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function GetAvailableProtectedFields() As List(Of MelriBexFieldEntity)
        ' The first call to any member, this one included, may trigger processor construction and
        ' whatever setup that does.
        Return _protectedFieldsProcessor.Value.GetAvailableProtectedFields()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Sub SaveProtectedFields(selectedFieldIds As List(Of Integer))
        ' The list goes to the processor as is, whether empty, Nothing or holding duplicate ids.
        ' How those cases are handled is left entirely to the processor.
        _protectedFieldsProcessor.Value.SaveProtectedFields(selectedFieldIds)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.TrivialCodeLosesNothing)>
    Public Function GetSelectedProtectedFields() As List(Of MelriBexProtectedFieldEntity)
        ' The return type differs from GetAvailableProtectedFields: it yields protected-field
        ' entities rather than plain field entities.
        Return _protectedFieldsProcessor.Value.GetSelectedProtectedFields()
    End Function

End Class
