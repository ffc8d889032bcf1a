' Moves historical index listings, a tree of named listings that each hold paged images, between
' the data layer and the file system. Most public members forward to a lazily built
' HistoricalIndexDal, and the save methods choose insert or update from a zero id.
' ExportHistoricalIndex and ReportMissingImages select the chosen or top-level listings and then
' descend through _RecurseHistoricalIndexEntitiesForExport. That walk builds one folder per
' listing and copies, or reports as missing, each image under a generated name. GetExportMax
' counts the same images, one per progress event. One HistoricalIndexCriteria object is changed in
' place for a whole walk, so the order of assignments to it matters.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Core
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Events
Imports BrateNo.Common.iDocSync
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.DataAccess.DAL
Imports Ionic.Zip
Imports System.IO

Public Class HistoricalIndexProcessor

	''' <summary>
	''' Folder name under the resource path that holds image files; every image on disk lives at
	''' resourcePath\Images\RelativePath\FileName.
	''' </summary>
	Const IMAGE_DIRECTORY As String = "Images"

	''' <summary>
	''' Lazy so the DAL is built only on first use, after the constructor has set _connectionString;
	''' _InitializeDals wires both fields.
	''' </summary>
	Private _historicalIndexDal As Lazy(Of HistoricalIndexDal)
	''' <summary>
	''' Used only to read the "resource_path" option during the export walk.
	''' </summary>
	Private _optionsDal As Lazy(Of OptionsDal)

	''' <summary>
	''' Nothing, empty or whitespace makes both DALs use their parameterless constructors.
	''' </summary>
	Private ReadOnly _connectionString As String

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalInitialization)>
	Public Sub New()

		' _connectionString stays Nothing here, so the DALs fall back to their default
		' constructors.
		_InitializeDals()

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalInitialization)>
	Public Sub New(connectionString As String)

		' The Lazy factories read this field at first use, not at construction, so it only has to
		' be set before any DAL method is called.
		_connectionString = connectionString

		_InitializeDals()

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalMethodCall)>
	Public Function GetImageEntity(imageID As Integer) As HistoricalIndexImageEntity

		Return _historicalIndexDal.Value.GetImageEntity(imageID)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalMethodCall)>
	Public Function GetListingEntity(listingId As Integer) As HistoricalIndexListingEntity

		Return _historicalIndexDal.Value.GetListingEntity(listingId)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IoMethod)>
	Public Function ExportHistoricalIndexInformation(exportPath As String) As iDocHistoricalIndexExportResults

		' Failures are gathered in Errors rather than thrown, so callers must check Errors after
		' the call.
		Dim exportResults As New iDocHistoricalIndexExportResults

		Dim iDocHIExportPath As String = Path.Combine(exportPath, "historic.xml")
		Dim iDocImagesExportPath As String = Path.Combine(exportPath, "historic_images.xml")

		Try

			Dim historicalIndexExportListings As List(Of HistoricalIndexListingEntity) = _historicalIndexDal.Value.GetHistoricalIndexEntities(New HistoricalIndexCriteria())

			Dim listings As New HistoricalIndexListings
			listings.Listings = historicalIndexExportListings.Select(Function(item)
																		 Dim export As New HistoricalIndexExportListing() With {
																			.HistoricalIndexListingId = CStr(item.HistoricalIndexListingId),
																			.Name = item.Name
																		 }

																		 ' A null Restricted value counts as False, and the
																		 ' flag is written as the lowercase text "true" or
																		 ' "false".
																		 export.IsRestricted = If(item.Restricted, False).ToString().ToLower()

																		 ' A null parent becomes 0, so top-level listings
																		 ' carry ParentId 0 in the XML.
																		 export.ParentId = If(item.ParentId, 0)

																		 Return export

																	 End Function).ToList()

			' With no listings no file is written, and any historic.xml already in the folder is
			' left untouched.
			If listings.Listings.Any Then

				File.WriteAllText(iDocHIExportPath, listings.ToXml())

			End If

			' Set even when zero; it is not reached if the query or the write throws.
			exportResults.ExportedDocumentCount = historicalIndexExportListings.Count

		Catch ex As Exception

			' ex.ToString() keeps the stack trace in the message.
			exportResults.Errors.Add(String.Format("Exception occurred exporting Historical Index listings file: {0}", ex.ToString()))

		End Try

		' The images file is attempted only when the listings step raised no exception; an empty
		' listing set still goes on to the images.
		If exportResults.Errors.Any Then

			Return exportResults

		End If

		Try

			' All images are exported, with no criteria applied.
			Dim historicalIndexExportImages As List(Of HistoricalIndexImageEntity) = _historicalIndexDal.Value.GetImages()

			Dim images As New HistoricalIndexImages
			images.Images = historicalIndexExportImages.Select(Function(item)

																   Return New HistoricalIndexImageRecord() With {
																		.HistoricalIndexListingId = item.HistoricalIndexListingId.ToString(),
																		.FileName = item.FileName,
																		.RelativePath = item.RelativePath,
																		.PageNumber = item.PageNumber.ToString()
																	}

															   End Function).ToList()

			If images.Images.Any Then

				File.WriteAllText(iDocImagesExportPath, images.ToXml())

			End If

			' As with listings, an empty result still sets the count to zero and writes no file.
			exportResults.ExportedImageCount = historicalIndexExportImages.Count

		Catch ex As Exception

			exportResults.Errors.Add(String.Format("Exception occurred exporting Historical Index images file: {0}", ex.ToString()))

		End Try

		Return exportResults

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Function GetParentId(historicalIndexId As Integer) As Integer?

		Return _historicalIndexDal.Value.GetParentId(historicalIndexId)

	End Function

	''' <summary>
	''' A zero id marks a listing not yet stored, so it is added; any other id updates the existing
	''' row.
	''' </summary>
	Public Sub SaveListing(ByRef listingEntity As HistoricalIndexListingEntity)

		If listingEntity.HistoricalIndexListingId = 0 Then

			_historicalIndexDal.Value.AddListing(listingEntity)

		Else

			_historicalIndexDal.Value.UpdateListing(listingEntity)

		End If

	End Sub

	''' <summary>
	''' Same rule as SaveListing: a zero HistoricalIndexImageId inserts, anything else updates.
	''' </summary>
	Public Sub SaveImage(ByRef imageEntity As HistoricalIndexImageEntity)

		If imageEntity.HistoricalIndexImageId = 0 Then

			_historicalIndexDal.Value.AddImage(imageEntity)

		Else

			_historicalIndexDal.Value.UpdateImage(imageEntity)

		End If

	End Sub

	''' <summary>
	''' Removes every image of one listing, both row and file, then stamps the listing's
	''' last-modified value once at the end.
	''' </summary>
	Public Sub DeleteListingImages(historicalIndexListingId As Integer, resourcePath As String)

		Dim historicalIndexImageEntities = _historicalIndexDal.Value.GetImagesByParent(historicalIndexListingId)

		For Each imageEntity In historicalIndexImageEntities

			DeleteImage(imageEntity, resourcePath)

		Next

		_historicalIndexDal.Value.UpdateHistoricalIndexLastModified(historicalIndexListingId)

	End Sub

	''' <summary>
	''' The row is deleted before the file. File.Delete raises no error for a missing file, but a
	''' missing folder throws after the row is already gone.
	''' </summary>
	Public Sub DeleteImage(ByRef imageEntity As HistoricalIndexImageEntity, resourcePath As String)

		_historicalIndexDal.Value.DeleteImage(imageEntity)

		File.Delete(Path.Combine(resourcePath, IMAGE_DIRECTORY, imageEntity.RelativePath, imageEntity.FileName))

	End Sub

	''' <summary>
	''' Runs the same selection and walk as ExportHistoricalIndex with reportOnly set, so no folders
	''' are created or files copied. Each image whose source file is absent is appended to
	''' MissingHIImages.txt directly under args.ExportPath.
	''' </summary>
	Public Sub ReportMissingImages(args As ExportHistoricalIndexArgs)

		Dim criteria As New HistoricalIndexCriteria()
		criteria.IncludeRestricted = args.IncludeRestricted
		criteria.IncludeRemoved = args.IncludeRemoved

		' A given id limits the walk to that listing; otherwise every top-level listing is a
		' starting point.
		If args.HistoricalIndexId.HasValue Then

			criteria.HistoricalIndexID = args.HistoricalIndexId.Value

		Else

			criteria.OnlyTopLevelItems = True

		End If

		Dim historicalIndexListings As List(Of HistoricalIndexListingEntity) = _historicalIndexDal.Value.GetHistoricalIndexEntities(criteria)

		' This allows us to exclude the historical index name in the paths we create
		Dim parentPath As String = If(Not historicalIndexListings.Any OrElse
									  Not historicalIndexListings(0).ParentId.HasValue OrElse
									  Not historicalIndexListings(0).ParentId.HasValue,
			String.Empty, _GetHistoricalIndexParentPath(historicalIndexListings(0).ParentId.Value))

		' Cleared before the descent so the child queries are not restricted to top-level
		' listings.
		criteria.OnlyTopLevelItems = False

		For Each listingEntity In historicalIndexListings

			' Reset for each starting listing because the recursion overwrites ParentIdFilter as
			' it goes down.
			criteria.ParentIdFilter = listingEntity.HistoricalIndexListingId
			Dim historicalIndexChildListings As List(Of HistoricalIndexListingEntity) = _historicalIndexDal.Value.GetHistoricalIndexEntities(criteria)

			Dim historicalIndexListingPath As String

			If historicalIndexChildListings.Any Then

				' Listing names go through ReplaceInvalidWindowsCharacters with "_" before they
				' become folder segments.
				historicalIndexListingPath = Path.Combine(args.ExportPath, parentPath, ReplaceInvalidWindowsCharacters(listingEntity.Name, "_"))

			Else

				historicalIndexListingPath = Path.Combine(args.ExportPath, parentPath, ReplaceInvalidWindowsCharacters(listingEntity.Name, "_"))

			End If

			' reportOnly True plus the unchanged ExportPath as reportPath makes the walk log
			' missing files instead of copying.
			_RecurseHistoricalIndexEntitiesForExport(criteria, historicalIndexListingPath, True, args.ExportPath)

		Next

	End Sub


	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IoMethod)>
	Public Sub ExportHistoricalIndex(args As ExportHistoricalIndexArgs)

		Dim criteria As New HistoricalIndexCriteria()
		criteria.IncludeRestricted = args.IncludeRestricted
		criteria.IncludeRemoved = args.IncludeRemoved

		If args.HistoricalIndexId.HasValue Then

			criteria.HistoricalIndexID = args.HistoricalIndexId.Value

		Else

			criteria.OnlyTopLevelItems = True

		End If

		Dim historicalIndexListings = _historicalIndexDal.Value.GetHistoricalIndexEntities(criteria)

		' This allows us to exclude the historical index name in the paths we create
		Dim parentPath As String = If(Not historicalIndexListings.Any OrElse
									  Not historicalIndexListings(0).ParentId.HasValue OrElse
									  Not historicalIndexListings(0).ParentId.HasValue,
			String.Empty, _GetHistoricalIndexParentPath(historicalIndexListings(0).ParentId.Value))

		' Create the "Export" directory if it does not exist, delete all the files in it and recreate the folder structure
		args.ExportPath = Path.Combine(args.ExportPath, "Historical_Index")

		' An earlier export is wiped depth-first; _ClearDirectory also removes the folder itself
		' once it has no files left.
		If Directory.Exists(args.ExportPath) Then

			Dim d As New DirectoryInfo(args.ExportPath)

			_ClearDirectory(d)

		End If

		' Recreates the folder if _ClearDirectory removed it; if deletion failed it is already
		' there and this does nothing.
		Directory.CreateDirectory(args.ExportPath)
		' Kept for the zip and cleanup steps, which list this root folder.
		Dim exportDir As New DirectoryInfo(args.ExportPath)


		' Turned off so that the per-listing child queries below are driven by ParentIdFilter.
		criteria.OnlyTopLevelItems = False

		For Each listingEntity In historicalIndexListings

			criteria.ParentIdFilter = listingEntity.HistoricalIndexListingId
			Dim historicalIndexChildListings As List(Of HistoricalIndexListingEntity) = _historicalIndexDal.Value.GetHistoricalIndexEntities(criteria)

			' Create the directories, accounting for children so that the parent folders only contain images if the parent listing has no children
			Dim historicalIndexListingPath As String

			If historicalIndexChildListings.Any Then

				historicalIndexListingPath = Path.Combine(args.ExportPath, parentPath, ReplaceInvalidWindowsCharacters(listingEntity.Name, "_"))

				' Directory.CreateDirectory also creates any missing parents, such as the
				' parentPath segment.
				Directory.CreateDirectory(historicalIndexListingPath)

			Else

				historicalIndexListingPath = Path.Combine(args.ExportPath, parentPath, ReplaceInvalidWindowsCharacters(listingEntity.Name, "_"))

				If Not Directory.Exists(historicalIndexListingPath) Then

					Directory.CreateDirectory(historicalIndexListingPath)

				End If

			End If

			' reportOnly False copies images; reportPath is then only used for reporting, so it
			' has no effect here.
			_RecurseHistoricalIndexEntitiesForExport(criteria, historicalIndexListingPath, False, args.ExportPath)

		Next

		' The zip step packs the finished tree, then removes the folders and .tif files so mainly
		' the archive stays behind.
		If args.CreateZip Then

			Using zip As New ZipFile

				' Named with an eight-digit year-month-day stamp, so two runs on the same day
				' produce the same file name.
				Dim zipFileName As String = String.Format("HistoricalIndexExport_{0}.zip", Now.ToString("yyyyMMdd"))

				' Names of zip files lying in the export root are gathered so they can be taken
				' out of the new archive.
				Dim filesToRemoveFromZip = exportDir.GetFiles().
										   Where(Function(fileInfo) fileInfo.Extension.Equals(".zip", StringComparison.OrdinalIgnoreCase)).
										   Select(Function(fileInfo) fileInfo.Name).ToList()

				' Every file under the export folder is added beneath a "Historical_Index" root
				' inside the archive.
				zip.AddDirectory(args.ExportPath, "Historical_Index")
				zip.RemoveEntries(filesToRemoveFromZip)
				' The archive is written into the export folder itself; the cleanup below deletes
				' only subfolders and .tif files, so it survives.
				zip.Save(Path.Combine(args.ExportPath, zipFileName))

				'Cleanup, remove all generated files except for zip file
				For Each folder In exportDir.GetDirectories()

					' The "*.tif*" pattern matches both .tif and .tiff files.
					Dim TifFiles = folder.GetFiles("*.tif*")

					For Each Tif In TifFiles

						Tif.Delete()

					Next

					' Recursive delete removes the folder with whatever is still inside it.
					folder.Delete(True)

				Next

				' Only root-level .tif files are removed, so the zip and any other root files
				' remain.
				For Each file In exportDir.GetFiles("*.tif*")

					file.Delete()

				Next

			End Using

		End If

	End Sub

	''' <summary>
	''' Renames every image of a listing to "{listingId}-{page}{ext}" in two passes. The first pass
	''' moves each file to a "Temp" name, so a target name still held by another image cannot
	''' collide in the second pass.
	''' </summary>
	Public Sub FixFileNames(historicalIndexListingId As Integer, resourcePath As String)

		Dim imageEntities = _historicalIndexDal.Value.GetImagesByParent(historicalIndexListingId)

		For Each imageEntity In imageEntities

			Dim fi = New FileInfo(Path.Combine(resourcePath, IMAGE_DIRECTORY, imageEntity.RelativePath, imageEntity.FileName))

			' Example: listing 12, page 3 and ".tif" give "Temp12-0003.tif"; the PadLeft arguments
			' convert to width 4 and the character '0'.
			Dim tempFileName As String = String.Format("Temp{0}-{1}{2}", historicalIndexListingId, imageEntity.PageNumber.ToString().PadLeft("4", "0"), fi.Extension)
			File.Move(fi.FullName, Path.Combine(resourcePath, IMAGE_DIRECTORY, imageEntity.RelativePath, tempFileName))

			' The row is updated right after each move so the stored FileName always matches the
			' file on disk.
			imageEntity.FileName = tempFileName

			_historicalIndexDal.Value.UpdateImage(imageEntity)

		Next

		' Relies on the first pass having updated FileName on these same entity objects to find
		' the temporary files.
		For Each imageEntity In imageEntities

			Dim fi = New FileInfo(Path.Combine(resourcePath, IMAGE_DIRECTORY, imageEntity.RelativePath, imageEntity.FileName))

			' Same example as above, finished: "12-0003.tif".
			Dim newfileName As String = String.Format("{0}-{1}{2}", historicalIndexListingId, imageEntity.PageNumber.ToString().PadLeft("4", "0"), fi.Extension)
			File.Move(fi.FullName, Path.Combine(resourcePath, IMAGE_DIRECTORY, imageEntity.RelativePath, newfileName))

			imageEntity.FileName = newfileName

			_historicalIndexDal.Value.UpdateImage(imageEntity)

		Next

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Function GetListingsCount() As Integer

		Return _historicalIndexDal.Value.GetListingsCount()

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Function GetExportMax(args As ExportHistoricalIndexArgs) As Integer

		Dim retVal As Integer

		Dim criteria As New HistoricalIndexCriteria()
		criteria.IncludeRestricted = args.IncludeRestricted
		criteria.IncludeRemoved = args.IncludeRemoved

		If args.HistoricalIndexId.HasValue Then

			criteria.HistoricalIndexID = args.HistoricalIndexId.Value

		Else

			criteria.OnlyTopLevelItems = True

		End If

		Dim historicalIndexListings = _historicalIndexDal.Value.GetHistoricalIndexEntities(criteria)

		criteria.OnlyTopLevelItems = False

		For Each listingEntity In historicalIndexListings

			criteria.ParentIdFilter = listingEntity.HistoricalIndexListingId

			' Each starting listing adds its own images plus those of all its descendants.
			retVal += _RecurseHistoricalIndexEntitiesForExportMaxCount(criteria)

		Next

		Return retVal

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Function GetImagesCount() As Integer

		Return _historicalIndexDal.Value.GetImagesCount()

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Function GetListingImagesCount(listingId As Integer) As Integer

		Return _historicalIndexDal.Value.GetListingImagesCount(listingId)

	End Function

	Public Function GetPrintImageInfosForHistoricalIndex(listingId As Integer) As List(Of PrintImageInfo)

		Return _historicalIndexDal.Value.GetPrintImageInfosForHistoricalIndex(listingId)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Function IsNameUsed(parentID As Integer?, historicalIndexId As Integer, nameToCheck As String) As Boolean

		Return _historicalIndexDal.Value.IsNameUsed(parentID, historicalIndexId, nameToCheck)

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Sub TruncateTables()

		_historicalIndexDal.Value.TruncateTables()

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Sub UpdateRemovedFlag(historicalIndexId As Integer, removed As Boolean)

		_historicalIndexDal.Value.UpdateRemovedFlag(historicalIndexId, removed)

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Sub UpdateRestrictedFlag(historicalIndexId As Integer, isPrivate As Boolean)

		_historicalIndexDal.Value.UpdateRestrictedFlag(historicalIndexId, isPrivate)

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.SimpleMethodCall)>
	Public Sub UpdateHistoricalIndexItemName(historicalIndexId As Integer, name As String)

		_historicalIndexDal.Value.UpdateHistoricalIndexItemName(historicalIndexId, name)

	End Sub

	Public Sub UpdateHistoricalIndexLastModified(historicalIndexId As Integer)

		_historicalIndexDal.Value.UpdateHistoricalIndexLastModified(historicalIndexId)

	End Sub

	''' <summary>
	''' Gets the name of a historical index listing, made safe for use in a path
	''' </summary>
	''' <param name="parentId">The ID of the listing to fetch</param>
	''' <returns>The path, or an empty string if the listing is not found</returns>
	Private Function _GetHistoricalIndexParentPath(parentId As Integer) As String

		Dim path As String = String.Empty

		Dim listingEntity As HistoricalIndexListingEntity = _historicalIndexDal.Value.GetListingEntity(parentId)

		' A missing listing leaves the path empty, so no extra folder segment is added.
		If listingEntity IsNot Nothing Then

			path = ReplaceInvalidWindowsCharacters(listingEntity.Name, "_")

		End If

		Return path

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalInitialization)>
	Private Sub _InitializeDals()

		' The lambdas read _connectionString when Value is first used; Lazy's default mode builds
		' each DAL only once even under concurrent access.
		_historicalIndexDal = New Lazy(Of HistoricalIndexDal)(Function()

																  Return _LoadHistoricalIndexDal()

															  End Function)

		_optionsDal = New Lazy(Of OptionsDal)(Function()

												  Return _LoadOptionsDal()

											  End Function)

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalInitialization)>
	Private Function _LoadHistoricalIndexDal() As HistoricalIndexDal

		' Whitespace counts as no connection string.
		If String.IsNullOrWhiteSpace(_connectionString) Then

			Return New HistoricalIndexDal()

		Else

			Return New HistoricalIndexDal(_connectionString)

		End If

	End Function

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DalInitialization)>
	Private Function _LoadOptionsDal() As OptionsDal

		If String.IsNullOrWhiteSpace(_connectionString) Then

			Return New OptionsDal()

		Else

			Return New OptionsDal(_connectionString)

		End If

	End Function

	''' <summary>
	''' Handles the listing whose id is in criteria.ParentIdFilter. It first recurses into each
	''' child, making a folder for it under basePath, and then copies or reports this listing's own
	''' images into basePath. Children are finished before the parent's images.
	''' </summary>
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.MemberComplexity)>
	Private Sub _RecurseHistoricalIndexEntitiesForExport(criteria As HistoricalIndexCriteria, basePath As String, reportOnly As Boolean, Optional reportPath As String = "")

		' We need a reference to the parent ID of this listing
		Dim targetPath As String
		' Captured now because the child loop below overwrites ParentIdFilter on the shared
		' criteria; it throws if the caller left the filter unset.
		Dim parentId = criteria.ParentIdFilter.Value
		' Read on every call, once per listing, with trailing backslashes removed before joining.
		Dim resourcePath As String = _optionsDal.Value.GetOptionValue(New OptionCriteria("resource_path")).TrimEnd("\")
		Dim imagesPath As String = Path.Combine(resourcePath, IMAGE_DIRECTORY)

		' We also need a reference to a given history index if that's what's being exported
		Dim historicalIndexID = criteria.HistoricalIndexID
		' Cleared on the shared object so child queries are not pinned to one listing. Deeper
		' calls therefore see Nothing, and the image fallback below can only apply at the first
		' level of the walk.
		criteria.HistoricalIndexID = Nothing

		' Get all of the listings below this parent
		Dim historicalIndexEntities = _historicalIndexDal.Value.GetHistoricalIndexEntities(criteria)

		For Each indexEntity In historicalIndexEntities

			' Each child folder is named after the child listing, made valid with "_".
			targetPath = Path.Combine(basePath, ReplaceInvalidWindowsCharacters(indexEntity.Name, "_"))

			' Create the target directory
			If Not reportOnly Then

				Directory.CreateDirectory(targetPath)

			End If

			' Recurse back into this sub to handle children
			criteria.ParentIdFilter = indexEntity.HistoricalIndexListingId
			' After this returns, ParentIdFilter holds some descendant's id, which is why the
			' local parentId is used for the image query below.
			_RecurseHistoricalIndexEntitiesForExport(criteria, targetPath, reportOnly, reportPath)

		Next

		' Get the images directly related to this listing
		Dim historicalIndexImageEntities = _historicalIndexDal.Value.GetImagesByParent(parentId)

		' Fallback for a chosen listing with no images under parentId: its images are loaded by
		' the historical index id instead.
		If historicalIndexImageEntities.Count = 0 AndAlso historicalIndexID.HasValue Then

			' No images but a historical index was defined on the search criteria so try to load images directly related to it
			historicalIndexImageEntities = _historicalIndexDal.Value.GetImagesByHistoricalIndex(historicalIndexID.Value)

		End If

		For Each imageEntity In historicalIndexImageEntities

			' Get the path to the image on disk
			Dim sourceImagePath As String = _GetValidImageSourcePath(imagesPath, imageEntity.RelativePath, imageEntity.FileName)
			' Looked up per image from the image's own listing id, which may differ from parentId
			' when the fallback was used.
			Dim historicalIndexName As String = _historicalIndexDal.Value.GetHistoricalIndexName(imageEntity.HistoricalIndexListingId)

			' Change the name so that it's sensical and uses only valid filename characters
			Dim imageExportName As String
			' Splitting on "\" and taking the second-to-last piece needs at least one backslash.
			' For example, "Box1\Folder7\" splits into "Box1", "Folder7" and "", which gives
			' "Folder7".
			Dim tempKeys() As String = imageEntity.RelativePath.Split("\")

			' Example: prefix "Folder7", listing name "Deeds" and page 3 give
			' "Folder7-Deeds-0003", since "D4" pads to four digits.
			imageExportName = String.Format("{0}-{1}-{2}",
											ReplaceInvalidWindowsCharacters(tempKeys(tempKeys.Length - 2), "_"),
											ReplaceInvalidWindowsCharacters(historicalIndexName, "_"),
											imageEntity.PageNumber.ToString("D4"))

			' Keep the extension of the source image
			Dim fi As New FileInfo(sourceImagePath)

			' Create the destination path and filename
			Dim destImagePath As String = Path.Combine(basePath, String.Format("{0}{1}", imageExportName, fi.Extension))

			' Makes sure basePath exists even for a listing that has images but no child folders.
			If Not reportOnly AndAlso Not Directory.Exists(basePath) Then

				' Create the folder structure for this listing if it doesn't exist
				Directory.CreateDirectory(basePath)

			End If

			' Copy the file over
			If File.Exists(sourceImagePath) AndAlso Not reportOnly Then

				' File.Copy without the overwrite flag throws if the destination exists, for
				' example when two images map to the same export name.
				File.Copy(sourceImagePath, destImagePath)

			ElseIf reportOnly AndAlso Not File.Exists(sourceImagePath) AndAlso Not String.IsNullOrWhiteSpace(reportPath) Then

				' One line is appended per missing image; this method never clears the file, so
				' entries from earlier runs stay.
				Dim filePath As String = Path.Combine(reportPath, "MissingHIImages.txt")
				Dim missingImages As New List(Of String)

				missingImages.Add(sourceImagePath)

				File.AppendAllLines(filePath, missingImages)

			End If

			' Published once per image whether it was copied, reported or skipped, matching the
			' count from GetExportMax.
			AlbeTecModule.BrateNoEventAggregator.GetEvent(Of HistoricalIndexExportProgressChanged)().Publish(0)

		Next

	End Sub

	''' <summary>
	''' Splits relativePath wherever one of the listed characters appears and joins the pieces as
	''' folder segments, so those characters act as separators. For example, "A:B\C" becomes
	''' "A\B\C". A match at position 0 is not split.
	''' </summary>
	Private Function _GetValidImageSourcePath(imagesPath As String, relativePath As String, fileName As String) As String

		Dim historicalIndexNameRelativePath As String = String.Empty

		Dim invalidDirChars As New List(Of Char)

		invalidDirChars.Add("<"c)
		invalidDirChars.Add(">"c)
		invalidDirChars.Add(":"c)
		invalidDirChars.Add(""""c)
		invalidDirChars.Add("/"c)
		invalidDirChars.Add("|"c)
		invalidDirChars.Add("?"c)
		invalidDirChars.Add("*"c)

		' The character list is rebuilt into an array on each search, here and inside the loop.
		Dim index As Integer = relativePath.IndexOfAny(invalidDirChars.ToArray())

		If index > 0 Then

			Do While index > 0

				historicalIndexNameRelativePath = Path.Combine(historicalIndexNameRelativePath, relativePath.Substring(0, index))

				' Drops the matched character itself and keeps the remainder for the next search.
				relativePath = relativePath.Substring(index + 1)

				index = relativePath.IndexOfAny(invalidDirChars.ToArray())

			Loop

			' The remainder after the last match becomes the final segment.
			historicalIndexNameRelativePath = Path.Combine(historicalIndexNameRelativePath, relativePath)

		Else

			historicalIndexNameRelativePath = relativePath

		End If

		Return Path.Combine(imagesPath, historicalIndexNameRelativePath, fileName)

	End Function

	''' <summary>
	''' Clears depth-first: subfolders first, then this folder's files, then the folder itself if no
	''' files are left. A deletion failure is swallowed, so a locked folder simply stays.
	''' </summary>
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IoMethod)>
	Private Sub _ClearDirectory(di As DirectoryInfo)

		For Each d In di.GetDirectories()

			_ClearDirectory(d)

		Next

		CleanAllFilesInDirectory(di)

		If di.GetFiles().Count = 0 Then

			Try

				di.Delete(True)

			Catch ex As Exception
				'Just in case directory is in use
			End Try

		End If

	End Sub

	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IoMethod)>
	Private Sub CleanAllFilesInDirectory(ByVal DirectoryToClean As DirectoryInfo)

		' Read-only is cleared first because FileInfo.Delete fails on read-only files. Each file
		' costs a 50 ms pause and one progress event, so large folders take proportionally longer.
		For Each File In DirectoryToClean.GetFiles

			File.IsReadOnly = False
			File.Delete()
			System.Threading.Thread.Sleep(50)
			AlbeTecModule.BrateNoEventAggregator.GetEvent(Of HistoricalIndexExportProgressChanged)().Publish(0)

		Next

	End Sub

	''' <summary>
	''' Walks the tree exactly like _RecurseHistoricalIndexEntitiesForExport, including the id
	''' fallback, but only sums image counts and touches no files.
	''' </summary>
	<Common.Core.Attributes.ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.IoMethod)>
	Private Function _RecurseHistoricalIndexEntitiesForExportMaxCount(criteria As HistoricalIndexCriteria) As Integer

		Dim retVal As Integer

		' Both values are captured before the child loop overwrites the shared criteria.
		Dim parentId = criteria.ParentIdFilter
		Dim historicalIndexID = criteria.HistoricalIndexID

		criteria.HistoricalIndexID = Nothing

		Dim historicalIndexEntities = _historicalIndexDal.Value.GetHistoricalIndexEntities(criteria)

		For Each indexEntity In historicalIndexEntities

			criteria.ParentIdFilter = indexEntity.HistoricalIndexListingId

			retVal += _RecurseHistoricalIndexEntitiesForExportMaxCount(criteria)

		Next

		' .Value requires the caller to have set ParentIdFilter, as GetExportMax and this
		' recursion do.
		Dim historicalIndexImageEntities = _historicalIndexDal.Value.GetImagesByParent(parentId.Value)

		If historicalIndexImageEntities.Count = 0 AndAlso historicalIndexID.HasValue Then

			historicalIndexImageEntities = _historicalIndexDal.Value.GetImagesByHistoricalIndex(historicalIndexID.Value)

		End If

		' This listing's own images are added to the total from all its descendants.
		retVal += historicalIndexImageEntities.Count

		Return retVal

	End Function

End Class
