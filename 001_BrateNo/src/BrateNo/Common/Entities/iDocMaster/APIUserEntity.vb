Namespace BrateNo.Common.Entities.iDocMaster
''' <summary>
''' Plain data holder with no behaviour or validation of its own.
''' </summary>
Public Class APIUserEntity
    Public Property Id As Integer
    Public Property Entity As String
    Public Property Username As String
    Public Property Password As String
    ''' <summary>
    ''' Defaults to False until assigned.
    ''' </summary>
    Public Property SearchApi As Boolean
End Class
End Namespace
