' Holds one user's account settings; most flags are nullable, so each may be unset as well as true
' or false.
Namespace BrateNo.Common.Entities
Public Class UserEntity
    Public Property UserId As Integer
    Public Property UserName As String
    Public Property FullName As String
    Public Property Password As String
    Public Property CashDrawerId As Integer?
    Public Property Active As Boolean?
    Public Property Internal As Boolean?
    Public Property RequireReceiptLogin As Boolean?
    Public Property WorkflowEnabled As Boolean?
    Public Property LockDeptFilter As Boolean?
    Public Property Title As String
    Public Property SystemUser As Boolean?
    Public Property TrackPrinting As Boolean?
    ''' <summary>
    ''' PublicPrinting is a plain Boolean and defaults to False, unlike the nullable flags.
    ''' </summary>
    Public Property PublicPrinting As Boolean
    Public Property EmailSignature As String
End Class
End Namespace
