' Identifies a related document by number; the string constructor looks that number up and fills
' DocID, Book and Page from the database.
Namespace BrateNo.Automation.Documents
Public Class RelatedDocument
    Public Property DocID As Integer
    Public Property DocNumber As String
    Public Property Book As String
    Public Property Page As String
    Public Property PartialRelease As Boolean
    Public Property FullRelease As Boolean

    Public Sub New()

    End Sub

    Public Sub New(DocumentNumber As String)
        ' Opens and disposes its own ServerDataDC. With no matching number, DocID stays 0 and Book
        ' and Page stay Nothing, yet DocNumber is still set.
        Using db As New ServerDataDC()
            Dim docList As IQueryable(Of BrateNo.Document) = (From d As BrateNo.Document In db.Documents
                                                      Where d.DocNumber = DocumentNumber)
            If docList.Any Then
                ' Book and Page come from the first primary instrument of the first match, and a
                ' null IsPrimary counts as not primary.
                Dim insts = docList.First.DocInstruments.Where(Function(i) i.IsPrimary.GetValueOrDefault()).ToList()
                If insts.Any Then
                    Book = insts.First().Book
                    Page = insts.First().Page
                End If

                DocID = docList.First.DocID
            End If
            DocNumber = DocumentNumber
        End Using
    End Sub
End Class
End Namespace
