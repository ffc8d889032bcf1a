' Two data holders: one describes a document row with its dates, parties, related items and
' purge-exclusion status, and the other pairs a document sequence with a rejection reason.
Namespace BrateNo.Common.POCO
Public Class SVQRemovalItem
    Public Property DocumentID As Integer
    Public Property DocNumber As String
    Public Property DocDate As Date?
    Public Property RecordDate As Date?
    Public Property Pages As Integer
    Public Property FirstGrantor As String
    Public Property FirstGrantee As String
    ''' <summary>
    ''' Related numbers, department IDs, dockets and legals are each held as a single string rather
    ''' than a collection.
    ''' </summary>
    Public Property RelatedDocNumbers As String
    Public Property ReceiptID As Integer?
    Public Property ExcludedFromPurge As Boolean
    Public Property ExclusionReasons As String
    Public Property WasProcessed As Boolean
    Public Property RelatedDepartmentIds As String
    Public Property Grantor As String
    Public Property Grantee As String
    Public Property InstrumentDescription As String
    Public Property Dockets As String
    Public Property Legals As String
End Class

''' <summary>
''' Has no reference to SVQRemovalItem; it only pairs an integer sequence with a reason string.
''' </summary>
Public Class DocumentRejection
    Public Property DocumentSequence As Integer
    Public Property RejectedReason As String
End Class
End Namespace
