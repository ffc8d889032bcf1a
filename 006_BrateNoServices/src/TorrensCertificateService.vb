' Forwards Torrens certificate lookups, number allocation and certificate creation to a single
' certificate processor. The processor is held in a Lazy whose factory, _LoadImageProcessor,
' builds a TorrensCertificateProcessor. It uses the connection-string constructor only when a
' non-blank string was supplied. Public methods pass their arguments through unchanged.
Imports BrateNo.Common
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Processors

Public Class TorrensCertificateService

#Region "Processors"

    Private _torrensCertificateProcessor As Lazy(Of TorrensCertificateProcessor)
    ''' <summary>
    ''' Left empty by the parameterless constructor, which sends the factory down the parameterless
    ''' processor branch.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty

    ''' <summary>
    ''' Initializes a new instance of the <see cref="TorrensCertificateService"/> class.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="TorrensCertificateService"/> class.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub

    ''' <summary>
    ''' Initializes the processors.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Private Sub _InitializeProcessors()
        ' The processor is created on the first .Value read, not here, and is then reused for
        ' every later call.
        _torrensCertificateProcessor = New Lazy(Of TorrensCertificateProcessor)(Function() _LoadImageProcessor())
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.UsesExternalLibraries)>
    Private Function _LoadImageProcessor() As TorrensCertificateProcessor

        ' Database
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New TorrensCertificateProcessor()
        End If

        Return New TorrensCertificateProcessor(_connectionString)

    End Function

#End Region

#Region "Public Methods"
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Sub AddTorrensCertificateEntity(certificateToAdd As TorrensCertificateEntity)
        ' Any failure while constructing the processor shows up on the first call that reads
        ' .Value; Lazy then rethrows that cached exception on later calls.
        _torrensCertificateProcessor.Value.AddTorrensCertificateEntity(certificateToAdd)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetAutoDocumentIndexingOption() As Boolean
        Return _torrensCertificateProcessor.Value.GetAutoDocumentIndexingOption()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetCertificateTypesForSelection(criteria As TorrensCertificateLookupItemCriteria) As List(Of StandardComboBoxItem)
        Return _torrensCertificateProcessor.Value.GetCertificateTypesForSelection(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetCertificateID(certificateNumber As String) As Integer
        ' The certificate number arrives as a String, and only the processor resolves it to an
        ' Integer id.
        Return _torrensCertificateProcessor.Value.GetCertificateID(certificateNumber)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.CogniResComplexity)>
    Public Function GetCertificateInternalTypeForCertificateType(certificateTypeId As Integer) As TorrensCertificateInternalTypes
        Return _torrensCertificateProcessor.Value.GetCertificateInternalTypeForCertificateType(certificateTypeId)
    End Function

    Public Function GetRealTimeTorrensNumber() As String
        ' Returns a String, whereas GetNextTorrensNumber returns an Integer; they are separate
        ' processor calls with no conversion here.
        Return _torrensCertificateProcessor.Value.GetRealTimeTorrensNumber()
    End Function

    Public Function GetTorrensConsiderationTypesForDropDown() As List(Of StandardComboBoxItem)
        Return _torrensCertificateProcessor.Value.GetTorrensConsiderationTypesForDropDown()
    End Function

    Public Function IsCertificateNumberUsed(certificateNumberToCheck As String) As Boolean
        Return _torrensCertificateProcessor.Value.IsCertificateNumberUsed(certificateNumberToCheck)
    End Function

    Public Sub IncrementNextAvailableTorrensNumber()
        ' Incrementing and reading the next number are separate calls with no lock or transaction
        ' at this layer. Any pairing of the two is left to the caller and the processor.
        _torrensCertificateProcessor.Value.IncrementNextAvailableTorrensNumber()
    End Sub

    Public Function GetNextTorrensNumber() As Integer
        Return _torrensCertificateProcessor.Value.GetNextTorrensNumber()
    End Function


#End Region

End Class
