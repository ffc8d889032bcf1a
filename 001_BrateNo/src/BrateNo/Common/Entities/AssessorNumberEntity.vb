' Holds one assessor number entry as plain properties.
Namespace BrateNo.Common.Entities
Public Class AssessorNumberEntity
#Region "Properties"
    Public Property AssessorId As Integer
    ''' <summary>
    ''' Nullable, so an entry can exist without a document key.
    ''' </summary>
    Public Property DocumentId As Integer?
    Public Property AssessorNumber1 As String
    Public Property FromReceipt As Boolean
    Public Property Sort As Integer
#End Region
End Class

End Namespace
