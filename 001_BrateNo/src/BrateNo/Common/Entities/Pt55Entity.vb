' Data holder for a document record keyed by DocId.
Namespace BrateNo.Common.Entities
    Public Class Pt55Entity
        Public Property DocId As Integer
        ''' <summary>
        ''' Each string property starts as String.Empty, so a new instance holds no Nothing strings
        ''' until one is assigned.
        ''' </summary>
        Public Property SeqNumber As String = String.Empty
        Public Property ParcelNo As String = String.Empty
        Public Property Rn As String = String.Empty
        Public Property ExemptionNo As String = String.Empty
        Public Property Memo As String = String.Empty
    End Class
End Namespace
