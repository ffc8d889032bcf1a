Imports BrateNo.Common.POCO.iDocCounty
Imports BrateNo.DataAccess.Data

''' <summary>
''' The clean-up of county documents and images that no BrateNo document matches, for
''' iDocCountyService.
''' </summary>
Partial Public Class iDocCountyProcessor

    Public Sub DeleteDocument(ByVal iDocDocumentId As Integer)
        iDocCountyDal.Value.RemoveDocumentAndRelatedRecords(iDocDocumentId)
    End Sub

    ''' <summary>
    ''' Removes the images without a BrateNo image id that repeat the document and page of an image
    ''' that has one; returns how many went.
    ''' </summary>
    Public Function RemoveDuplicateImagesWithNoMelriBexDocumentId(ByVal countyKey As String) As Integer
        Using context = _NewCountyContext()
            Dim duplicates = (From i In context.ImageEntities
                              Where (Not i.MelriBexImageId.HasValue OrElse i.MelriBexImageId.Value = 0) AndAlso
                                    context.ImageEntities.Any(Function(m) m.DocId = i.DocId AndAlso m.PageNumber = i.PageNumber AndAlso
                                                                          m.MelriBexImageId.HasValue AndAlso m.MelriBexImageId.Value > 0)
                              Select i).ToList
            context.ImageEntities.RemoveRange(duplicates)
            context.SaveChanges()
            Return duplicates.Count
        End Using
    End Function

    Public Function GetDocumentsWithNoMelriBexDocumentId() As List(Of iDocUnmatchedDocument)
        Using context = _NewCountyContext()
            Return (From d In context.DocumentEntities
                    Where Not d.MelriBexDocumentId.HasValue OrElse d.MelriBexDocumentId.Value = 0
                    Order By d.DocumentNumber
                    Select New iDocUnmatchedDocument With {.iDocDocumentId = d.DocumentId, .iDocDocumentNumber = d.DocumentNumber,
                                                           .iDocDepartmentName = d.Department, .MelriBexDocumentId = 0}).ToList
        End Using
    End Function

    Public Sub UpdateMelriBexDocumentId(iDocDocumentId As Integer, melriBexDocumentId As Integer)
        Using context = _NewCountyContext()
            Dim document = context.DocumentEntities.Where(Function(d) d.DocumentId = iDocDocumentId).ToList.FirstOrDefault
            If document IsNot Nothing Then
                document.MelriBexDocumentId = melriBexDocumentId
                context.SaveChanges()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A context on the county database; a blank connection string means the default one, as the
    ''' DAL loader does.
    ''' </summary>
    Private Function _NewCountyContext() As iDocCountyDataContext
        If String.IsNullOrWhiteSpace(_connectionString) Then Return New iDocCountyDataContext()
        Return New iDocCountyDataContext(_connectionString)
    End Function

End Class
