' Supplies marital status lookup items by forwarding to a DeathRecordsProcessor that is created on
' the first call and reused afterwards. This service has no connection-string constructor, unlike
' the other services, so the processor always comes from its parameterless constructor.
Imports BrateNo.Common.POCO.Lookups
Imports BrateNo.Processors

Public Class DeathRecordsService
#Region " Property Declarations "
    Private _deathRecordsProcessor As Lazy(Of DeathRecordsProcessor)
#End Region

#Region " Constructors "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Public Sub New()
        _InitializeProcessors()
    End Sub

#End Region

#Region " Processors "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Sub _InitializeProcessors()
        ' Because creation is deferred, an instance that never asks for marital status types never
        ' builds the processor.
        _deathRecordsProcessor = New Lazy(Of DeathRecordsProcessor)(Function() _LoadDeathRecordsProcessor())

    End Sub

    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBFunctionWrapper)>
    Private Function _LoadDeathRecordsProcessor() As DeathRecordsProcessor
        Return New DeathRecordsProcessor()
    End Function


#End Region

#Region " GetMaritalStatusTypes "
    <Common.Core.Attributes.ExcludeFromCodeCoverage(Common.Enums.ExcludeFromCodeCoverageReasons.VBMethodWrapper)>
    Public Function GetMaritalStatusTypes() As List(Of StandardComboBoxItem)
        Return _deathRecordsProcessor.Value.GetMaritalStatusTypes()
    End Function
#End Region

End Class
