' Names a batch to reverse, the user and workstation behind it, and separate flags for returns and
' validations.
Namespace AlbeTec.Arguments
Public Class ReverseBatchArgs

#Region "Properties"
    Public Property BatchId As Integer
    Public Property ReverseReturns As Boolean
    Public Property ReverseValidations As Boolean
    Public Property UserID As Integer
    Public Property Workstation As String

#End Region

End Class
End Namespace
