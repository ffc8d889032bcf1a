' Writes the output files for an images-only attach-to-existing-documents run, reading the shared
' state in _wizardData and _imagesOnlyAttachToExistingResults. A summary file is always written
' first. Each detail file is then written only when the results hold pages of its kind, so an
' empty category produces no file. The detail writers get the validation flag, titles and
' connection text from the args, not the args object itself.
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Connection
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Extensions
Imports BrateNo.Common.POCO
Imports BrateNo.Common.POCO.DataIntegrationWizard
Imports BrateNo.Common.Utilities
Imports BrateNo.DataAccess

Partial Public Class DataIntegrationProcessor

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DoesNotImplementBusinessLogic)>
    Private Sub _WriteImagesOnlyAttachToExistingDocumentsResults(args As DataIntegrationWizardDataArgs, results As ImageResults)
        ' The summary is written even when DocumentsFromImages is empty.
        _WriteImagesOnlyAttachToExistingDocumentsSummaryFile(args)
        ' The existing-page files need both the ImagesOnlyAttachToExistingDocuments step-2 choice
        ' and at least one document that already had pages.
        If (_wizardData.Step2Choice = DataIntegrationWizardStep2Choice.ImagesOnlyAttachToExistingDocuments AndAlso
            _imagesOnlyAttachToExistingResults.DocumentsFromImages.Any(Function(item) item.ExistingPages.Any())) Then
            _WriteImagesOnlyAttachToExistingDocumentsImagesDeletedDetailFile(args.IsValidating,
                                                                                              args.BaseTitle,
                                                                                              args.SecondaryTitle,
                                                                                              args.ConnectionText)

            ' Counts existing pages not found on disk across all documents; for example, documents
            ' with 1 and 2 such pages give 3.
            Dim numberofImagesDeleted = _imagesOnlyAttachToExistingResults.DocumentsFromImages.
            SelectMany(Function(doc) doc.ExistingPages.Where(Function(existingPage) Not existingPage.FoundOnDisk)).Count()

            ' Counts existing pages whose ErrorRemoving flag is set, using the same flattening as
            ' the count above.
            Dim numberofImagesFailedToDelete = _imagesOnlyAttachToExistingResults.DocumentsFromImages.
            SelectMany(Function(doc) doc.ExistingPages.Where(Function(existingPage) existingPage.ErrorRemoving)).Count()

            ' A non-zero value in either count writes the not-deleted file; if both are zero, it
            ' is skipped.
            If numberofImagesDeleted > 0 OrElse numberofImagesFailedToDelete > 0 Then
                _WriteImagesOnlyAttachToExistingDocumentsImageFilesNotDeletedDetailFile(args.IsValidating,
                                                                                        args.BaseTitle,
                                                                                        args.SecondaryTitle,
                                                                                        args.ConnectionText)
            End If
        End If

        ' This check does not depend on the step-2 choice; one page with AddToMelriBex set in any
        ' document is enough.
        If _imagesOnlyAttachToExistingResults.DocumentsFromImages.Any(Function(item) item.Pages.Any(Function(image) image.AddToMelriBex)) Then

            _WriteImagesOnlyAttachToExistingDocumentsImagesAddedDetailFile(args.IsValidating,
                                                                            args.BaseTitle,
                                                                            args.SecondaryTitle,
                                                                            args.ConnectionText)
        End If
        ' This is tested separately from the check above, so a mix of flagged and unflagged pages
        ' writes both the added and the not-added files.
        If _imagesOnlyAttachToExistingResults.DocumentsFromImages.Any(Function(item) item.Pages.Any(Function(image) Not image.AddToMelriBex)) Then
            _WriteImagesOnlyAttachToExistingDocumentsImagesNotAddedDetailFile(args.IsValidating,
                                                                            args.BaseTitle,
                                                                            args.SecondaryTitle,
                                                                            args.ConnectionText)
        End If

    End Sub

End Class
