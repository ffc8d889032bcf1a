' Answers two existence checks: whether a primary instrument matches the given document
' identifiers, and whether an image page exists for a document. Each method opens its own data
' context from the connection string, builds a LINQ query that runs on the database, and returns
' the result of Any.
Imports System.Data.Entity.SqlServer
Imports BrateNo.Common.Capture
Imports BrateNo.Common.BrateNoSettings
Imports BrateNo.Common.Entities

Namespace DAL

    Partial Public Class DocumentDal

#Region "Public Methods"

        Public Function DoesDocumentExist(documentNumber As String, book As String,
                                               page As String, volCert As String) As Boolean

            Using context = New Data.BrateNoDataContext(_connectionString)

                ' Joins each primary instrument to its document so number, book, page and volume
                ' certificate can be filtered together.
                Dim docNumbers =
                    (From di In context.DocumentInstrumentEntities
                     Join document In context.DocumentEntities _
                     On di.DocumentId Equals document.DocumentId
                     Where di.IsPrimary
                     Select New With {.DocNumber = document.DocumentNumber,
                                      .DocID = document.DocumentId,
                                      di.Book,
                                      di.Page,
                                      di.VolCert})


                ' Searches only if a document number is given, both book and page are given, or a
                ' volume certificate is given. For example, a book alone with an empty page
                ' returns False.
                If Not (String.IsNullOrEmpty(documentNumber) AndAlso _
                    (String.IsNullOrEmpty(page) OrElse _
                     String.IsNullOrWhiteSpace(book))) OrElse _
                    (Not String.IsNullOrEmpty(volCert)) Then

                    ' Rows without a document number are excluded even when searching by book,
                    ' page or certificate.
                    Dim docs = From d In docNumbers
                               Where d.DocNumber IsNot Nothing
                               Select d

                    ' Each non-empty argument adds another filter, so all the given values must
                    ' match the same row. The stored value is upper-cased (null becomes empty) but
                    ' the argument is compared as passed.
                    If Not String.IsNullOrEmpty(documentNumber) Then
                        docs = From q In docs
                               Where (q.DocNumber & "").ToUpper =
                               documentNumber
                    End If
                    If Not String.IsNullOrEmpty(book) Then
                        docs = From q In docs
                               Where (q.Book & "").ToUpper =
                               book
                    End If

                    If Not String.IsNullOrEmpty(page) Then
                        docs = From q In docs
                               Where (q.Page & "").ToUpper =
                               page
                    End If

                    If Not String.IsNullOrEmpty(volCert) Then
                        docs = From q In docs
                               Where (q.VolCert & "").ToUpper =
                               volCert
                    End If

                    Return docs.Any

                End If

            End Using

            ' Reached when the arguments are too sparse to search.
            Return False

        End Function

        Public Function DoesPageExist(documentId As Integer, pageNumber As Integer) As Boolean

            Using context = New Data.BrateNoDataContext(_connectionString)

                Dim pageIds =
                    (From ie In context.ImageEntities Where
                       ie.DocumentId = documentId And ie.PageNumber = pageNumber
                     Select ie.ImageId)

                ' True if any image row has this document and page number.
                Return pageIds.Any

            End Using

        End Function

#End Region

    End Class

End Namespace
