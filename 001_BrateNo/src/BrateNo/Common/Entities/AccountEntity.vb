' Holds one account record as plain properties, with a required integer key and optional fields.
Namespace BrateNo.Common.Entities
Public Class AccountEntity
#Region "Properties"
    Public Property AccountId As Integer
    Public Property Name As String
    Public Property AccountNumber As String
    ''' <summary>
    ''' Nullable, so an unset value stays Nothing instead of reading as False.
    ''' </summary>
    Public Property Active As Boolean?
    Public Property SortOrder As Integer?
    Public Property AccountType As Integer?
    Public Property GroupId As Integer?

#End Region
End Class

End Namespace
