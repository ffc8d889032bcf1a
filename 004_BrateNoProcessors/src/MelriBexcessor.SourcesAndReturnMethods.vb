' Saves document sources and return-method lookups by comparing the submitted lists with what the
' data layer currently holds, then deleting, inserting or updating rows to match. It also checks a
' book type and returns a list of errors and warnings, and attaches related-to and related-from
' documents, with optional images, to export results. Both save routines follow the same steps:
' build ID sets from the stored and submitted lists, delete stored IDs that are absent from the
' submitted list, then add new entries and update the rest. The return-method save rewrites new
' methods' IDs inside each source's AllowedReturnTypes, and the source save writes those IDs as
' link records, so the return-method save has to run first.
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO
Imports RestoreSessionReturn = BrateNo.Common.Core.ServiceReturn(Of BrateNo.Common.POCO.RestoreSessionResult)
Imports ActivateReturn = BrateNo.Common.Core.ServiceReturn(Of BrateNo.Common.POCO.ActivateReactivateDocumentResult)
Imports DeleteReturn = BrateNo.Common.Core.ServiceReturn(Of BrateNo.Common.POCO.DeleteDocumentResult)
Imports GetAssociatedInstrumentsReturn = BrateNo.Common.Core.ServiceReturn(Of BrateNo.Common.POCO.GetAssociatedInstrumentsResult)
Imports BrateNo.Common.Core

Partial Public Class MelriBexcessor

#Region "Attributes"


#End Region

#Region "Methods"

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseInteraction)>
	Private Sub _UpdateReturnMethods(documentSources As List(Of DocumentSource), documentReturnMethods As List(Of DocumentReturnMethod))
		' Stored return methods come back as combo items whose Value holds the ID, so the stored
		' ID set is read from Value.Value.
		Dim initialReturnMethods As List(Of Lookups.StandardComboBoxItem) = _documentDal.Value.GetReturnMethodsForSelection(Nothing)
		Dim initialReturnMethodIDs As New HashSet(Of Integer)(initialReturnMethods.Select(Function(returnMethod) returnMethod.Value.Value))
		Dim finalReturnMethodIDs As New HashSet(Of Integer) (documentReturnMethods.Select(Function(returnMethod) returnMethod.ReturnMethodID))
		Dim customerDal As New DataAccess.DAL.CustomerDal(_connectionString)
		' Removed return methods
		Dim removeIDs As List(Of Integer) = initialReturnMethodIDs.Where(Function(initialReturnMethodID) Not finalReturnMethodIDs.Contains(initialReturnMethodID)).ToList

		' New return methods are picked out by IsNew, not by ID, because the ReturnMethodID a new
		' entry carries before insertion is remapped below.
		Dim addedReturnMethods As List(Of DocumentReturnMethod) = documentReturnMethods.Where(Function(item) item.IsNew).ToList
		Dim updatedReturnMethods As List(Of DocumentReturnMethod) = documentReturnMethods.Where(Function(item) Not item.IsNew).ToList
		' Each removed method is cleared as a customer default and as a source default before it
		' is deleted, so no customer or source row is left pointing at the deleted ID.
		For Each removeID As Integer In removeIDs
			customerDal.ClearDefaultReturnMethodForSpecificMethod(removeID)
			_documentDal.Value.ClearDefaultReturnMethodIDOnSource(removeID)
			_documentDal.Value.DeleteReturnMethod(removeID)
		Next

		For Each addedReturnMethod As DocumentReturnMethod In addedReturnMethods
			' The ID is captured before AddReturnMethod so that, if the insert sets a new
			' ReturnMethodID on the object, every source listing the old ID can be switched to the
			' new one. For example, a source allowing {3, -1}, with -1 inserted as 42, ends up
			' allowing {3, 42}.
			Dim tempReturnMethodID As Integer = addedReturnMethod.ReturnMethodID
			_documentDal.Value.AddReturnMethod(addedReturnMethod)
			For Each documentSource As DocumentSource In documentSources.Where(Function(item) item.AllowedReturnTypes.Contains(tempReturnMethodID))
				documentSource.AllowedReturnTypes.Remove(tempReturnMethodID)
				documentSource.AllowedReturnTypes.Add(addedReturnMethod.ReturnMethodID)
			Next
		Next

		' Existing methods are written back whether or not they changed.
		For Each updatedReturnMethod As DocumentReturnMethod In updatedReturnMethods
			_documentDal.Value.UpdateReturnMethod(updatedReturnMethod)
		Next
	End Sub

	<ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DatabaseInteraction)>
	Private Sub _UpdateSources(documentSources As List(Of DocumentSource))
		Dim initialSources As List(Of DocumentSource) = _documentDal.Value.GetSources()
		Dim initialSourceIDs As New HashSet(Of Integer)(initialSources.Select(Function(source) source.SourceID))
		Dim finalSourceIDs As New HashSet(Of Integer)(documentSources.Select(Function(source) source.SourceID))
		Dim customerDal As New DataAccess.DAL.CustomerDal(_connectionString)
		' Removed sources
		Dim removeIDs As List(Of Integer) = initialSourceIDs.Where(Function(initialSourceID) Not finalSourceIDs.Contains(initialSourceID)).ToList

		' A SourceID of 0 marks a new source. Every nonzero ID is treated as existing and updated,
		' even if it is not among the stored sources.
		Dim addedSources As List(Of DocumentSource) = documentSources.Where(Function(item) item.SourceID = 0).ToList
		Dim updatedSources As List(Of DocumentSource) = documentSources.Where(Function(item) item.SourceID <> 0).ToList
		' Customer rows that use a removed source as their default source type are cleared before
		' the delete, so none refers to it afterward.
		For Each removeID As Integer In removeIDs
			customerDal.ClearDefaultSourceTypeForSpecificSource(removeID)
			_documentDal.Value.DeleteSource(removeID)
		Next

		For Each addedSource As DocumentSource In addedSources
			_documentDal.Value.AddSource(addedSource)
		Next

		For Each updatedSource As DocumentSource In updatedSources
			_documentDal.Value.UpdateSource(updatedSource)
		Next

		' Link records are written after AddSource, so new sources are linked under whatever
		' SourceID the insert leaves on them. Sources with an empty AllowedReturnTypes get no
		' records.
		Dim sources As New List(Of DocumentSource)
		sources.AddRange(addedSources)
		sources.AddRange(updatedSources)
		For Each source As DocumentSource In sources.Where(Function(item) item.AllowedReturnTypes.Any)
			For Each returnMethod As Integer In source.AllowedReturnTypes
				_documentDal.Value.AddSourceReturnMethodRecord(source.SourceID, returnMethod)
			Next
		Next
	End Sub

	''' <summary>
	''' Collects every problem found instead of stopping at the first one, mixing Error and Warning
	''' items in one list.
	''' </summary>
	Private Function _ValidateBookType(bookType As BookType, bookLabel As String) As List(Of ValidationItem)
		Dim items As New List(Of ValidationItem)
		Dim showvolcert As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("show_volcert"))
		' The option is on only when its text equals "true" ignoring case, with no trimming.
		' "True" turns it on, while " true" or a missing value leaves it off.
		Dim isShowVolCertOptionOn As Boolean = Not String.IsNullOrWhiteSpace(showvolcert) AndAlso showvolcert.Equals("true", StringComparison.OrdinalIgnoreCase)
		Dim nameUsed As Boolean = _bookTypeDal.Value.IsBookTypeNameUsed(bookType.TypeName, bookType.BookTypeID)
		If nameUsed Then
			items.Add(New ValidationItem("Book Type name already exists. Please enter another name.", ErrorSeverity.Error, 0))
		End If
		If String.IsNullOrWhiteSpace(bookType.TypeName) Then
			items.Add(New ValidationItem(String.Format("{0} Type Name cannot be blank.", bookLabel), ErrorSeverity.Error, 0))
		End If
		' The warning names the field by the volcert_display option value, so its label follows
		' configuration.
		If isShowVolCertOptionOn AndAlso String.IsNullOrWhiteSpace(bookType.CurrentVolCertName) Then
			Dim [option] As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("volcert_display"))
			items.Add(New ValidationItem(String.Format("Current {0} has no value.", [option]), ErrorSeverity.Warning, 0))
		End If
		If bookType.AutoBook Then
			If String.IsNullOrWhiteSpace(bookType.CurrentBookName) Then
				items.Add(New ValidationItem("AutoBook is enabled but Current Book does not have a value.", ErrorSeverity.Warning, 0))
			End If
			' A next page of 0 counts as missing. For max pages only a negative value or no value
			' fails, so 0 passes, and that case is an Error while the other AutoBook checks are
			' Warnings.
			If Not bookType.NextAvailablePage.HasValue OrElse bookType.NextAvailablePage.Value = 0 Then
				items.Add(New ValidationItem("AutoBook is enabled but Next Available Page does not have a value.", ErrorSeverity.Warning, 0))
			End If
			If Not bookType.MaxAvailablePages.HasValue OrElse bookType.MaxAvailablePages.Value < 0 Then
				items.Add(New ValidationItem("AutoBook is enabled but Max Pages does not have a value.", ErrorSeverity.Error, 0))
			End If
		End If
		If Not bookType.AssociatedInstruments.Any Then
			items.Add(New ValidationItem("Book Type has not been assigned any Instruments.", ErrorSeverity.Warning, 0))
		End If
		' Both padding checks apply only when PadPage is set, and the padding length must be at
		' least 1.
		If bookType.PadPage AndAlso String.IsNullOrWhiteSpace(bookType.PagePaddingCharacter) Then
			items.Add(New ValidationItem("Book Type must have a page padding character if page padding is enabled.", ErrorSeverity.Error, 0))
		End If
		If bookType.PadPage AndAlso (Not bookType.PagePaddingLength.HasValue OrElse bookType.PagePaddingLength.Value < 1) Then
			items.Add(New ValidationItem("Book Type must have a page padding length if page padding is enabled.", ErrorSeverity.Error, 0))
		End If
		Return items
	End Function
	
	''' <summary>
	''' Fills each export result's RelatedToDocuments and RelatedFromDocuments lists in place from
	''' bulk queries covering all base documents, not one query per document.
	''' </summary>
	Private Sub _LoadRelatedDocumentsForExport(baseResults As List(Of DocumentExportResult), includeImages As Boolean, includePrivateImages As Boolean)
		Dim baseResultDocumentIds As List(Of Integer) = baseResults.Select(Function(item) item.DocumentId).ToList
		Dim documentImages As New List(Of DocumentImage)
		Dim imageCriteria As New GetDocumentImagesCriteria
		'get related from documents
		Dim relatedFromDocuments As List(Of RelatedFromDocument) = _relatedDocumentDal.Value.GetRelatedFromDocumentsByDocumentId(baseResultDocumentIds)
		Dim relatedToDocuments As List(Of RelatedToDocument) = _relatedDocumentDal.Value.GetRelatedToDocumentsByDocumentIdForExport(baseResultDocumentIds)

		' For related-to links the images belong to the other document, RelatedDocumentId.
		' IncludePrivateImages is set once here and stays on the shared criteria for the second
		' image query.
		If includeImages Then
			imageCriteria.IncludePrivateImages = includePrivateImages
			imageCriteria.DocumentIds = relatedToDocuments.Select(Function(item) item.RelatedDocumentId).ToList
			documentImages = _documentDal.Value.GetDocumentImagesForDocuments(imageCriteria)
		End If

		For Each relatedToDocument As RelatedToDocument In relatedToDocuments
			' SingleOrDefault throws if two base results share a DocumentId. A link whose base
			' document is not in the list is skipped.
			Dim baseResult As DocumentExportResult = baseResults.SingleOrDefault(Function(item) item.DocumentId = relatedToDocument.DocumentId)
			If baseResult Is Nothing Then
				Continue For
			End If
			Dim childDocumentImages As List(Of DocumentImage) = documentImages.Where(Function(item) item.DocumentID = relatedToDocument.RelatedDocumentId).ToList
			If childDocumentImages.Any Then
				relatedToDocument.Images.AddRange(childDocumentImages)
			End If
			baseResult.RelatedToDocuments.Add(relatedToDocument)
		Next

		' documentImages is replaced here, so the related-to loop above must finish first. When
		' includeImages is False the list stays empty and no images are attached.
		If includeImages Then
			imageCriteria.DocumentIds = relatedFromDocuments.Select(Function(item) item.DocumentId).ToList
			documentImages = _documentDal.Value.GetDocumentImagesForDocuments(imageCriteria)
		End If

		For Each relatedFromDocument As RelatedFromDocument In relatedFromDocuments
			' The roles flip for related-from links: the base document is matched on
			' RelatedDocumentId, and the images come from DocumentId.
			Dim baseResult As DocumentExportResult = baseResults.SingleOrDefault(Function(item) item.DocumentId = relatedFromDocument.RelatedDocumentId)
			If baseResult Is Nothing Then
				Continue For
			End If
			Dim parentDocumentImages As List(Of DocumentImage) = documentImages.Where(Function(item) item.DocumentID = relatedFromDocument.DocumentId).ToList
			If parentDocumentImages.Any Then
				relatedFromDocument.Images.AddRange(parentDocumentImages)
			End If
			baseResult.RelatedFromDocuments.Add(relatedFromDocument)
		Next
	End Sub

#End Region

End Class
