' Data-only record tying an ePackage to one rejection reason by their IDs.
Namespace BrateNo.Common.Entities
Public Class EPackageRejectionEntity
    Public Property Id As Integer
    Public Property EPackageId As Integer
    ''' <summary>
    ''' Nullable, so this value may be absent.
    ''' </summary>
    Public Property DocumentSequence As Integer?
    Public Property ERejectionReasonId As Integer
	Public Property ERejectionText As String

End Class
End Namespace
