Namespace BrateNo
''' <summary>
''' Where a scan continues a document already in the batch: the next scanned page follows Page.
''' </summary>
Public Structure LastPageInfo
    Public DocNumber As String
    Public DeptCode As String
    Public Page As Integer
    Public TotalPages As Integer
    Public FoundInDatabase As Boolean
    Public DocId As Integer
End Structure
End Namespace
