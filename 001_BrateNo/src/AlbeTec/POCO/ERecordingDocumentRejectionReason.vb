' Links a rejection reason and its text to a package and, optionally, one document sequence.
Namespace BrateNo.Common.POCO
Public Class ERecordingDocumentRejectionReason
    Public Property Id As Integer
    Public Property EPackageId As Integer
    Public Property DocumentSequence As Integer?
    Public Property ERejectionReasonId As Integer
    Public Property ERejectionText As String
End Class
End Namespace
