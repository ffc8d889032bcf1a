' Holds one action item as plain properties.
Namespace BrateNo.Common.Entities
Public Class ActionItemEntity
#Region "Properties"

    Public Property ActionItemId As Integer
    Public Property Title As String
    ''' <summary>
    ''' Active, SortOrder and Type are nullable, so each may be Nothing when unset.
    ''' </summary>
    Public Property Active As Boolean?
    Public Property SortOrder As Integer?
    Public Property Type As Integer?

#End Region
End Class

End Namespace
