' Holds a document ID list that is Nothing until assigned, an optional minimum sort order and one
' flag.
Namespace BrateNo.Common.Criteria

    Public Class LegalsCriteria
        Public Property DocumentIdFilter As List(Of Integer)
        Public Property MinSortOrder As Integer?
        Public Property CanViewProtectedFields As Boolean
    End Class

End Namespace
