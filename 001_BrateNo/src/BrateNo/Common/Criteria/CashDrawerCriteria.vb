' Groups filter options with no behavior; the flags default to False and the strings to Nothing.
Namespace BrateNo.Common.Criteria

    Public Class CashDrawerCriteria

        Public Property IncludeInactive As Boolean
        Public Property IncludeInitialEntry As Boolean
        Public Property InitialEntryText As String
        Public Property WorkstationFilter As String
        ''' <summary>
        ''' Starts as an empty list, so callers can add IDs without creating the list first.
        ''' </summary>
        Public Property IncludeCashDrawerFromReceiptIds As New List(Of Integer)

    End Class

End Namespace
