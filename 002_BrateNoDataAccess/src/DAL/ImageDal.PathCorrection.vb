Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.Data

Namespace DAL
Partial Public Class ImageDal

    ''' <summary>
    ''' The images stored under this relative path, with their document's number, record date and
    ''' department, for correcting the path.
    ''' </summary>
    Public Function GetImagesByPath(path As String) As List(Of PathCorrectionImage)
        ' The context is disposed when the method returns, so the list is fully materialized
        ' inside the Using block before it is handed back.
        Using dataContext As New BrateNoDataContext(_connectionString)
            ' The inner join drops images whose DocumentId has no document row. The department is
            ' a left join, so a document with no matching department still appears, with a null
            ' DepartmentName. A null page number becomes 0, and rows sort by document number, then
            ' page.
            Return (From ie In dataContext.ImageEntities
                    Join de In dataContext.DocumentEntities On ie.DocumentId Equals de.DocumentId
                    From dep In dataContext.DepartmentEntities.Where(Function(d) d.DepartmentId = de.DepartmentId).DefaultIfEmpty()
                    Where ie.RelativePath = path
                    Order By de.DocumentNumber, ie.PageNumber
                    Select New PathCorrectionImage With {
                        .DocumentID = de.DocumentId,
                        .DocumentNumber = de.DocumentNumber,
                        .RecordDate = de.DateRecorded,
                        .DepartmentName = dep.DepartmentName,
                        .ImageId = ie.ImageId,
                        .PageNumber = If(ie.PageNumber, 0),
                        .FileName = ie.Filename,
                        .RelativePath = ie.RelativePath
                    }).ToList()
        End Using
    End Function

End Class
End Namespace
