Namespace BrateNo
''' <summary>
''' One scanned page of a batch: the document and page its barcode named, the temp file the page
''' sits in until the batch is processed, what the database knows of the document, and the
''' problems found with the page. GUID ties the page to its thumbnail and tree node.
''' </summary>
Public Class ScanData
    Public Property GUID As String = System.Guid.NewGuid.ToString
    Public Property TempFilename As String = ""
    Public Property DocNumber As String = ""
    Public Property DocLetter As String = ""
    Public Property DeptCode As String = ""
    Public Property DeptName As String = ""
    Public Property Page As Integer
    Public Property DocID As Integer
    Public Property DocPages As Integer
    Public Property RecordYear As String = ""
    Public Property RecordMonth As String = ""
    Public Property RecordDay As String = ""
    Public Property Exceptions As New List(Of ScanException)

    Public Function ContainsException(ByVal type As ScanException.ExceptionType) As Boolean
        Return Exceptions.Any(Function(ex) ex.Type = type)
    End Function
End Class
End Namespace
