' Holds one process-wide Prism event aggregator, created once with a new EventAggregator and
' replaceable by assignment.
Imports Prism.Events

Namespace BrateNo.Common.Core

    Public Module AlbeTecModule

        <Attributes.ExcludeFromCodeCoverage(Enums.ExcludeFromCodeCoverageReasons.NoLogicToTest)>
        Public Property BrateNoEventAggregator As IEventAggregator = New EventAggregator

    End Module

End Namespace
