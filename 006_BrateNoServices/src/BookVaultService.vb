' Exposes book-vault operations by forwarding each call to a BookVaultProcessor, plus a
' UtilitiesProcessor that is consulted only when listing images are deleted. Neither processor is
' created until a method first touches its Lazy wrapper. After that, the same processor is reused
' for the life of the service instance. Both factories read the one connection string chosen at
' construction, so the two processors always agree on whether one was given. Calls need no
' particular order, and any method may come first.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Processors

Public Class BookVaultService
#Region "Properties"
    ''' <summary>
    ''' Built on the first access to Value. The default Lazy mode lets only one thread run the
    ''' factory, and every later call on this instance shares the resulting processor.
    ''' </summary>
    Private _bookVaultProcessor As Lazy(Of BookVaultProcessor)
    Private _utilitiesProcessor As Lazy(Of UtilitiesProcessor)
    ''' <summary>
    ''' Stays empty with the parameterless constructor, which sends both factories down their
    ''' parameterless-constructor path.
    ''' </summary>
    Private ReadOnly _connectionString As String = String.Empty
#End Region

#Region "Constructors"
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Public Sub New(connectionString As String)
        ' Nothing or a whitespace-only value is accepted here, but the processors treat it as if
        ' no connection string had been given.
        _connectionString = connectionString
        _InitializeProcessors()
    End Sub
#End Region

#Region "Processors"
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Sub _InitializeProcessors()
        ' The constructors assign Lazy wrappers here rather than processors, which keeps both
        ' constructors cheap and gives them one shared initialization path.
        _bookVaultProcessor = New Lazy(Of BookVaultProcessor)(Function() _LoadBookVaultProcessor())
        _utilitiesProcessor = New Lazy(Of UtilitiesProcessor)(Function() _LoadUtilitiesProcessor())
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Function _LoadBookVaultProcessor() As BookVaultProcessor
        ' Empty, Nothing and whitespace strings all take the parameterless path. For example, "
        ' " gives New BookVaultProcessor() instead of passing the spaces on.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New BookVaultProcessor()
        End If
        Return New BookVaultProcessor(_connectionString)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Function _LoadUtilitiesProcessor() As UtilitiesProcessor
        ' Uses the same fallback test as the book-vault factory, so a given instance never mixes a
        ' default processor with a connection-string one.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New UtilitiesProcessor()
        End If
        Return New UtilitiesProcessor(_connectionString)
    End Function
#End Region

#Region "BookVaultProcessor"
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub ExportBookVault(args As ExportBookVaultArgs)
        _bookVaultProcessor.Value.ExportBookVault(args)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetParentId(bookVaultId As Integer) As Integer?
        Return _bookVaultProcessor.Value.GetParentId(bookVaultId)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub SaveVault(ByRef vaultEntity As BookVaultEntity)
        _bookVaultProcessor.Value.SaveVault(vaultEntity)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub SaveImage(ByRef imageEntity As BookVaultImageEntity)
        _bookVaultProcessor.Value.SaveImage(imageEntity)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub UpdateRemovedFlag(bookVaultID As Integer, removed As Boolean)
        _bookVaultProcessor.Value.UpdateRemovedFlag(bookVaultID, removed)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub UpdateRestrictedFlag(bookVaultId As Integer, isPrivate As Boolean)
        _bookVaultProcessor.Value.UpdateRestrictedFlag(bookVaultId, isPrivate)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub UpdateBookVaultItemName(bookVaultID As Integer, name As String)
        _bookVaultProcessor.Value.UpdateBookVaultItemName(bookVaultID, name)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub DeleteListingImages(criteria As BookVaultCriteria)
        ' TrimEnd is called directly on the returned option, so the option must exist. Trailing
        ' backslashes are stripped so the processor gets a path with no separator at the end:
        ' "D:\res\\" becomes "D:\res". This is the only method that causes the utilities processor
        ' to be built.
        Dim resourcePath = _utilitiesProcessor.Value.GetGlobalOption("resource_path").TrimEnd("\"c)
        _bookVaultProcessor.Value.DeleteListingImages(criteria, resourcePath)
    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetVaultCount() As Integer
        Return _bookVaultProcessor.Value.GetVaultCount()
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetExportMax(exportBookVaultArgs As ExportBookVaultArgs) As Integer
        Return _bookVaultProcessor.Value.GetExportMax(exportBookVaultArgs)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetImagesCount() As Integer
        Return _bookVaultProcessor.Value.GetImagesCount()
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function HasActiveChildren(bookVaultId As Integer) As Boolean
        Return _bookVaultProcessor.Value.HasActiveChildren(bookVaultId)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function IsNameUsed(parentID As Integer?, bookVaultID As Integer, nameToCheck As String) As Boolean
        Return _bookVaultProcessor.Value.IsNameUsed(parentID, bookVaultID, nameToCheck)
    End Function

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Sub TruncateTables()
        _bookVaultProcessor.Value.TruncateTables()
    End Sub
#End Region

End Class
