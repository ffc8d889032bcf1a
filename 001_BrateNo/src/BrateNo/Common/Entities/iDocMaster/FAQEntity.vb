' Plain data record carrying one question with its answer and an optional sort value.
Namespace BrateNo.Common.Entities.iDocMaster
Public Class FaqEntity
    Public Property Id As Integer
    Public Property Question As String
    Public Property Answer As String
    Public Property Sort As Integer?
End Class
End Namespace
