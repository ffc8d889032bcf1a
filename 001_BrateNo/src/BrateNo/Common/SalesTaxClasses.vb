' UndoMerge carries a list of merged ids, and UpdateSalesTaxResponse reports an outcome as three
' strings.
Imports System.ServiceModel
Imports Newtonsoft.Json

Namespace BrateNo.Common

Public Class UndoMerge
    Public Property MergedUndoes As New List(Of Int32)
End Class

Public Class UpdateSalesTaxResponse

    ''' <summary>
    ''' All three start empty rather than Nothing.
    ''' </summary>
    Public Sub New()

        Me.Success = String.Empty
        Me.ErrorCode = String.Empty
        Me.ErrorMessage = String.Empty

    End Sub

    Public Property Success As String

    Public Property ErrorCode As String

    Public Property ErrorMessage As String

End Class

End Namespace
