Imports BrateNo.DataAccess.Data
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.POCO
Imports System.Data.Entity
Imports MoreLinq

Namespace DAL
	Partial Public Class DocumentDal

		''' <summary>
		''' Get document images with <paramref name="criteria"/>
		''' </summary>
		''' <param name="criteria">Contain document ids and private option to filter</param>
		''' <remarks>Use in case need to get list images belong to document, include private image in case has permission</remarks>
		Public Function GetDocumentImagesForDocuments(ByVal criteria As GetDocumentImagesCriteria) As List(Of DocumentImage)
			Dim privateImageTypeIds = GetPrivateImageTypeIds()
			Dim listImageResult = New List(Of DocumentImage)


			Using dbContext = New BrateNoDataContext(_connectionString)
				'split list doc ids because WhereIn function have issue when over take a number of object ( ~ 2100)
				Dim listDocIds As New List(Of Integer)
				' DocumentIds must not be Nothing; an empty list skips the loop and returns an
				' empty result.
				Dim listId = criteria.DocumentIds.Count
				Dim countedItems = 0
				listDocIds.AddRange(criteria.DocumentIds)
				While countedItems < listId
					' Batches of at most 1000 ids, e.g. 2500 ids run three queries of 1000, 1000
					' and 500. An id repeated across two batches returns its images twice.
					Dim docIds = listDocIds.Take(1000).ToList()
					countedItems += docIds.Count()
					listDocIds.RemoveRange(0, docIds.Count)


					Dim listImages = From imageEntity In dbContext.ImageEntities
							 Join documentEntity In dbContext.DocumentEntities
							 On imageEntity.DocumentId Equals documentEntity.DocumentId
									Where imageEntity.DocumentId.HasValue And
										docIds.Contains(imageEntity.DocumentId.Value)
									Order By imageEntity.PageNumber
									Select New DocumentImage With {
											.DocumentId = imageEntity.DocumentId,
											.DocumentNumber = documentEntity.DocumentNumber,
											.ImagePath = criteria.ResourcePath + "\Images\" + imageEntity.RelativePath + "\" + imageEntity.Filename,
											.IsPrivate = privateImageTypeIds.Contains(imageEntity.ImageTypeId),
											.LastModifiedDate = imageEntity.LastModified,
											.PageNumber = If(imageEntity.PageNumber.HasValue, imageEntity.PageNumber.Value, 0)
										}

					If Not criteria.IncludePrivateImages Then
						listImages = listImages.Where(Function(result) Not result.IsPrivate)
					End If

					' A Nothing or empty filter keeps all pages.
					If (criteria.PageFilter IsNot Nothing AndAlso criteria.PageFilter.Any()) Then
						listImages = listImages.Where(Function(result) criteria.PageFilter.Contains(result.PageNumber))
					End If

					listImageResult.AddRange(listImages.ToList())

				End While

			End Using
			' Each batch is sorted on its own, so the combined list must be sorted again; equal
			' page numbers keep their batch order.
			Return listImageResult.OrderBy(Function(i) i.PageNumber).ToList()
		End Function


	End Class
End Namespace
