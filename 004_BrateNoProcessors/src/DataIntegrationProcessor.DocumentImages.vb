Imports System.IO
Imports BrateNo.Common.Core
Imports System.Data.SqlClient
Imports BrateNo.Common.Enums
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Utilities

Partial Public Class DataIntegrationProcessor

#Region "Private Methods"

#Region "Bug#6236 Metadata Datatype Validation"


    Private Sub _ProcessImageFromMappedLocation(document As DataIntegrationWizardDocument)

        'Also see additional notes in _ProcessImagesFromFolderForDocument(...)

        Dim separator As String
        Dim documentHasInvalidImageFileName As Boolean
        Dim currentImagePageCount As String = String.Empty
        Dim nonSequentialPagesDocumetOCR As New List(Of Integer)()

        If (_wizardData.SharedSettingsPage1.ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDashPageNumber)) Then
            'A- 10000007-2 Document Number-Pages #
            separator = "-"
        Else
            'B- 10000007.2 Document Number.Pages #
            separator = "."
        End If

        ' imageWithour tif format
        If File.Exists(document.MappedImagePath) Then
            Dim imageFileInfo = New FileInfo(document.MappedImagePath)

            'Set Document Source
            Dim imageFileAlreadyContained = document.ImageFilesListing.SingleOrDefault(Function(x) x = imageFileInfo.Name)
            _SetSourceAndCheckForDuplicateSourceFileForMappedImage(document, imageFileInfo, imageFileAlreadyContained)

            _SetFileTypeForMappedImage(document, imageFileInfo)

            If (imageFileInfo.Extension.ToLower.Contains("tif")) Then

                'NOTE: This handles if the current image is a multi page tif file
                '                  breaks up the first 'seed' non sequential detail record
                '                  getting the page count for a multi page tif and making sure that 
                '                  the subsequent rows for the multi page tif are non sequential.

                documentHasInvalidImageFileName = _CheckInvalidFileNameFormatAndSetDocumentForMappedImage(document, imageFileInfo, currentImagePageCount, document.DocumentNumber)
                ' The page is added before the check runs, so the list passed to it already ends
                ' with this page.
                nonSequentialPagesDocumetOCR.Add(currentImagePageCount)

                If (documentHasInvalidImageFileName) Then
                    _HandleNonSequentialCheckOLD(currentImagePageCount, document.DocumentNumber, document.DocumentId, nonSequentialPagesDocumetOCR, document.NonSequentialPages)
                End If

                document.ImagesThatWillBeAdded.Add(New StringIntegerContainer() With
                          {
                              .StringValue = imageFileInfo.FullName,
                              .IntegerValue = currentImagePageCount
                          })

                _SetTifFileDetails(document, imageFileInfo)
            End If
        Else
            ' A missing file is only recorded here. It gets no source, type or page handling.
            document.MappedImagesFilesThatDontExist.Add(document.MappedImagePath)
        End If
    End Sub

    Private Sub _ProcessImagesFromFolderForDocument(document As DataIntegrationWizardDocument)


        ' A leading "\" or "/" makes the path rooted, and Path.Combine then returns it unchanged
        ' and ignores ImagesFolder, so these prefixes are stripped first. For example, ".\Doc1"
        ' becomes "Doc1" and then ImagesFolder\Doc1.
        If (document.MappedImagePath.StartsWith(".") OrElse document.MappedImagePath.StartsWith("/") OrElse
            document.MappedImagePath.StartsWith("\")) Then

            document.MappedImagePath =
                    document.MappedImagePath.TrimStart(".").TrimStart(".").TrimStart("\").TrimStart("/")

            document.MappedImagePath = Path.Combine(_wizardData.SharedSettingsPage1.ImagesFolder, document.MappedImagePath)
        End If

        If (Directory.Exists(document.MappedImagePath)) Then
            Dim separator As String
            Dim directoryInfo As New DirectoryInfo(document.MappedImagePath)

            ' Only the top level of the folder is read, and hidden files are left out.
            Dim filesWithNamesMatchingMappedImage = directoryInfo _
                                                    .GetFiles() _
                                                    .Where(Function(file) Not file.Attributes.HasFlag(FileAttributes.Hidden)) _
                                                    .ToList()

            Dim currentImagePageCount As String = String.Empty

            'These are only used to handle sequence checking for each document
            '           separately by using a new list for each document that's looped
            '           inside this sub (handles the first sequence for images in a folder if needed)

            Dim nonSequentialPagesDocumetOCR As New List(Of Integer)()
            Dim documentHasInvalidImageFileName As Boolean

            If (_wizardData.SharedSettingsPage1.ImageNameFormat = EnumHelpers.GetEnumDescription(ImageFileNameFormat.DocNumberDashPageNumber)) Then
                'A- 10000007-2 Document Number-Pages #
                separator = "-"
            Else
                'B- 10000007.2 Document Number.Pages #
                separator = "."
            End If

            ' Names are sorted as strings, not as numbers, so "10000007-10" comes before
            ' "10000007-2". The sequence check sees pages in this order.
            For Each imageFile In filesWithNamesMatchingMappedImage.Where(Function(x) File.Exists(x.FullName)).OrderBy(Function(x) x.Name).ToList()

                'Set Document Source
                Dim imageFileAlreadyContained = document.ImageFilesListing.SingleOrDefault(Function(x) x = imageFile.Name)
                _SetSourceAndCheckForDuplicateSourceFileForMappedImage(document, imageFile, imageFileAlreadyContained)

                _SetFileTypeForMappedImage(document, imageFile)

                ' Only files whose extension contains "tif" (.tif and .tiff) get page-number
                ' parsing and sequence checks. All other files still get a source and a file type.
                If (imageFile.Extension.ToLower.Contains("tif")) Then

                    'NOTE: This handles if the current image is a multi page tif file
                    '                  breaks up the first 'seed' non sequential detail record
                    '                  getting the page count for a multi page tif and making sure that 
                    '                  the subsequent rows for the multi page tif are non sequential.

                    documentHasInvalidImageFileName = _CheckInvalidFileNameFormatAndSetDocumentForMappedImage(document, imageFile, currentImagePageCount, document.DocumentNumber)
                    ' The page is added before the check runs, so the list passed to it already
                    ' ends with this page.
                    nonSequentialPagesDocumetOCR.Add(currentImagePageCount)

                    If (documentHasInvalidImageFileName) Then

                        ' Several files can carry the same page number, but each page number is
                        ' listed once.
                        If Not (document.Images.Contains(currentImagePageCount)) Then
                            document.Images.Add(currentImagePageCount)
                        End If

                        _HandleNonSequentialCheckOLD(currentImagePageCount, document.DocumentNumber, document.DocumentId, nonSequentialPagesDocumetOCR, document.NonSequentialPages)

                        ' Unlike the single-file path, a folder image is queued only when the
                        ' file-name check returns True.
                        document.ImagesThatWillBeAdded.Add(New StringIntegerContainer() With
                          {
                              .StringValue = imageFile.FullName,
                              .IntegerValue = currentImagePageCount
                          })
                    End If

                    _SetTifFileDetails(document, imageFile)
                End If
            Next

        Else
            ' The stored path is the resolved one, after the folder prefix was added.
            document.ImageDirectoriesNotFoundOnDisk.Add(document.MappedImagePath)
        End If
    End Sub
#End Region

#End Region

End Class
