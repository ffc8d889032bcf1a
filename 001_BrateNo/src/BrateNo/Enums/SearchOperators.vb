Namespace BrateNo.Enums

    ''' <summary>
    ''' These have the same names and values as BrateNo.Common.Enums.SearchOperators, but this is a
    ''' distinct type.
    ''' </summary>
    Public Enum SearchOperators

        OperatorAnd = 1
        OperatorOr

    End Enum

End Namespace
