' Usage sources. Production is 1 and Beta 2, so zero names neither.
Namespace BrateNo.Common.Enums
    ''' <summary>
    ''' IDocProductUtilizationLogService.IDocProductUtilizationSource
    ''' </summary>
    Public Enum IDocProductUtilizationSources
        Production = 1
        Beta
    End Enum
End Namespace
