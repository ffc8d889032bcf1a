' Checks whether the documents in a search result can be sent by batch email, then shows any
' problems and opens the email form. The command handler builds two lists of document IDs that
' leave out the birth department: one from the selected rows and one from the whole result set in
' Data. _Validate checks these lists against the resource path, department, image-count and
' private-image rules. It returns errors, warnings and two flags that turn the "All Documents" and
' "Selected Documents" choices on or off. The handler turns the errors and warnings into dialog
' items. If the user accepts, the flags and ID lists are passed to the email form.
Imports BrateNo.Common
Imports BrateNo.Common.Core
Imports BrateNo.Common.Core.UI
Imports System.Windows.Input
Imports Microsoft.Practices.Prism.Commands
Imports System.Collections.ObjectModel
Imports BrateNo.Common.Email.InitializationInfo
Imports BrateNo.Services


Namespace BrateNo.Classes.ViewModels

    ''' <summary>
    ''' View model for the search results grid. It holds the result rows and the email command that
    ''' checks them before emailing.
    ''' </summary>
    Public Class DocumentSearchResultsViewModel : Inherits ViewModelBase

        'Constants
        Const MAX_IMAGES_TO_EMAIL As Integer = 500


        'Private Variables
        Private ReadOnly _initializationInfo As DocumentSearchResultsInitiializationInfo
        Private _data As List(Of DocumentResult)


        'Public Properties        
        Public Property Data As IEnumerable(Of DocumentResult)
            Protected Friend Get
                ' When no list has been assigned, the getter returns a new empty collection. The
                ' LINQ queries in the handler and in _Validate then see an empty sequence instead
                ' of Nothing.
                Return If(_data IsNot Nothing, _data, New ObservableCollection(Of DocumentResult))
            End Get
            Set(value As IEnumerable(Of DocumentResult))
                _data = value
            End Set
        End Property
        ''' <summary>
        ''' Bound in the view. Its parameter is the grid's collection of selected rows, typed as
        ''' ObservableCollection(Of Object).
        ''' </summary>
        Public Property SendDocumentsViaEmailCommand As ICommand


        'Constructor
        Public Sub New(ByVal initializationInfo As DocumentSearchResultsInitiializationInfo)

            ' Stored before the command is built, because CanExecute reads this field.
            _initializationInfo = initializationInfo

            'Properties
            SendDocumentsViaEmailCommand = New DelegateCommand(Of ObservableCollection(Of Object))(AddressOf Handle_SendDocumentsViaEmailCommandExecuted, AddressOf Handle_SendDocumentsViaEmailCommandCanExecute)

        End Sub


        'Command Handlers
        Private Function Handle_SendDocumentsViaEmailCommandCanExecute() As Boolean
            ' Email can run only when initialization info exists and allows emailing images.
            Return (_initializationInfo IsNot Nothing AndAlso _initializationInfo.CanEmailImages)
        End Function
        Private Sub Handle_SendDocumentsViaEmailCommandExecuted(ByVal arg As ObservableCollection(Of Object))

            ' Each selected row is cast to DocumentResult, so the parameter must hold only
            ' DocumentResult objects.
            Dim selectedItems = arg.Cast(Of DocumentResult).ToList
            ' IDs of the selected documents outside the birth department. The same list is passed
            ' to validation and, unchanged, to the email form as SelectedDocumentIds.
            Dim selectedItemsExcludingBirthDepartment = (From item In selectedItems
                                                        Where Not item.DepartmentId = _initializationInfo.BirthDepartmentId
                                                        Select item.DocID).ToList
            ' The same birth-department filter, applied to the whole result set in Data instead of
            ' the selection.
            Dim allItemsExcludingBirthDepartment = (From item In Data
                                                    Where Not item.DepartmentId = _initializationInfo.BirthDepartmentId
                                                    Select item.DocID).ToList
            ' The full DocumentResult selection is passed as well, because the birth-department
            ' checks in _Validate need DepartmentId, which the ID lists do not carry.
            Dim validationResult = _Validate(selectedItems, selectedItemsExcludingBirthDepartment, allItemsExcludingBirthDepartment)
            Dim results As New List(Of ValidationItem)

            'Validation
            If validationResult.Errors.Any Then
                results.AddRange((From errorMessage In validationResult.Errors
                                Select New ValidationItem With {.Message = errorMessage, .Severity = Common.Enums.ErrorSeverity.Error}))
            ElseIf validationResult.Warnings.Any Then
                ' Each warning becomes a Warning-severity item, so the dialog can still let the
                ' user go on.
                results.AddRange((From warning In validationResult.Warnings
                                Select New ValidationItem With {.Message = warning, .Severity = Common.Enums.ErrorSeverity.Warning}))

                'Determine if we should continue
                If validationResult.AllowAllDocumentsOption = False AndAlso validationResult.AllowSelectedDocumentsOption = False Then
                    results.Add(New ValidationItem With {.Message = "Neither the search results or the selected documents can be emailed through batch email (see above warnings). Cannot continue.", .Severity = Common.Enums.ErrorSeverity.Error})
                End If
            End If

            'Display validation results
            Dim result As DialogResult = DialogResult.OK
            ' The dialog appears only when there is something to show. With no messages, result
            ' stays OK and the email form opens directly.
            If results.Any Then
                result = (New Forms.MiscellaneousDialogs.DisplayValidationResultsForm(results)).ShowDialog()
            End If

            'Process the result to the user
            If result = DialogResult.OK Then
                ' The email form opens only when the dialog returns OK, or when no dialog was
                ' needed.
                Dim emailFormInitializationInfo = _GetEmailFormInitializationInfo(validationResult, selectedItemsExcludingBirthDepartment, allItemsExcludingBirthDepartment)
                Dim form As New Forms.ImportExportEmail.EmailSearchResultsImagesForm(emailFormInitializationInfo)
                form.ShowDialog()
            End If

        End Sub


        'Private Methods
        Private Function _GetEmailFormInitializationInfo(ByVal validationResult As BrateNo.Common.POCO.EmailImagesValidationResult, ByVal selectedItemsExcludingBirthDepartment As List(Of Integer), ByVal allItemsExcludingBirthDepartment As List(Of Integer)) As BrateNo.Common.Email.InitializationInfo.EmailSearchResultImagesInitializationInfo

            ' Builds the email form's settings from the validation flags and the two ID lists.
            ' Birth-department documents are already removed from both lists.
            Dim initializationInfo As New BrateNo.Common.Email.InitializationInfo.EmailSearchResultImagesInitializationInfo

            With initializationInfo
                .AllDocumentIds = allItemsExcludingBirthDepartment
                .AllowAllDocumentsOption = validationResult.AllowAllDocumentsOption
                .AllowSelectedDocumentsOption = validationResult.AllowSelectedDocumentsOption
                ' Splitting is always enabled for batches sent from search results.
                .SupportSplitting = True
                .SelectedDocumentIds = selectedItemsExcludingBirthDepartment
            End With
            Return initializationInfo

        End Function
        ''' <summary>
        ''' Returns the first error found, or collects warnings and clears option flags. Both flags
        ''' start True. The resource path check returns early, and so does an empty or all-birth
        ''' result set. The image-count and private-image checks use DocumentService on the filtered
        ''' ID lists.
        ''' </summary>
        Private Function _Validate(ByVal selectedItems As List(Of DocumentResult), ByVal selectedItemsExcludingBirthDepartment As List(Of Integer), ByVal allItemsExcludingBirthDepartment As List(Of Integer)) As BrateNo.Common.POCO.EmailImagesValidationResult

            Dim docService As New DocumentService(SqlConnectionString)
            Dim utilService As New UtilitiesService(SqlConnectionString)
            ' Reads the "resource_path" global option. It must name an existing directory before
            ' any other check runs.
            Dim resourcePath = utilService.GetOption(New BrateNo.Common.Criteria.OptionCriteria With {.OptionKey = "resource_path"})
            Dim result As New BrateNo.Common.POCO.EmailImagesValidationResult
            Dim totalImageCount As Integer
            Dim totalSelectedImageCount As Integer
            Dim allContainPrivateImages As Boolean
            Dim selectedDoNotContainPrivateImages As Boolean
            Dim anyContainPrivateImages As Boolean
            Dim anySelectedContainPrivateImages As Boolean
            ' Tests every row in the selection. An empty selection gives True, because All over no
            ' items is True.
            Dim allDocumentsContainOnlyBirthRecords = selectedItems.All(Function(item) item.DepartmentId = _initializationInfo.BirthDepartmentId)
            ' Tests every row in Data. Empty search results also give True, so they reach the
            ' "only Birth department" error at the check below.
            Dim selectedDocumentsContainOnlyBirthRecords = Data.All(Function(item) item.DepartmentId = _initializationInfo.BirthDepartmentId)
            ' True when at least one selected row is in the birth department.
            Dim anySearchResultsContainBirthRecords = selectedItems.Any(Function(item) item.DepartmentId = _initializationInfo.BirthDepartmentId)
            ' True when at least one row in Data is in the birth department.
            Dim anySelectedSearchResultsContainBirthRecords = Data.Any(Function(item) item.DepartmentId = _initializationInfo.BirthDepartmentId)

            'Set defaults
            result.AllowAllDocumentsOption = True
            result.AllowSelectedDocumentsOption = True
            result.Errors = New List(Of String)
            result.Warnings = New List(Of String)

            'File path validation
            If String.IsNullOrWhiteSpace(resourcePath) OrElse Not IO.Directory.Exists(resourcePath) Then

                'Add error message
                result.Errors.Add("Invalid resource path. Please verify your resource path in Global Options.")
                Return result
            End If

            'All document validation (and initial check for selected documents)
            If selectedDocumentsContainOnlyBirthRecords Then

                'Add error message
                result.Errors.Add("The search results contain only records from the Birth department that cannot be emailed from search results due to tracking with birth documents.")
                Return result
            ElseIf allDocumentsContainOnlyBirthRecords Then
                result.Warnings.Add("The selected documents only contain records from the Birth department that cannot be emailed from search results due to tracking with birth documents. You will not be able to select the ""Selected Documents"" option on the email form.")
                result.AllowSelectedDocumentsOption = False
            End If

            'Determine image count
            '  Also validate that image count meets requirements
            totalImageCount = docService.GetTotalImageCountForDocuments(allItemsExcludingBirthDepartment, False)
            totalSelectedImageCount = docService.GetTotalImageCountForDocuments(selectedItemsExcludingBirthDepartment, False)
            ' This warning appears only when the results are a mix, since the all-birth case
            ' already returned above.
            If anySelectedSearchResultsContainBirthRecords AndAlso Not selectedDocumentsContainOnlyBirthRecords Then
                result.Warnings.Add("The search results contain records from the Birth department that will be omitted from the email attachments form due to tracking with birth documents. This is only applicable if you select the ""All Documents"" option on the email form.")
            End If
            If anySearchResultsContainBirthRecords AndAlso Not allDocumentsContainOnlyBirthRecords Then
                result.Warnings.Add("The selected documents contain records from the Birth department that will be omitted from the email attachments form due to tracking with birth documents. This is only applicable if you select the ""Selected Documents"" option on the email form.")
            End If
            ' Example: all = 600 and selected = 700 gives an error. All = 600 and selected = 300
            ' gives a warning and turns off only "All Documents". Both at 500 or below adds
            ' nothing.
            If totalImageCount > MAX_IMAGES_TO_EMAIL AndAlso totalSelectedImageCount > MAX_IMAGES_TO_EMAIL Then

                'Add error message
                result.Errors.Add($"Search results exceed the maximum image count of {MAX_IMAGES_TO_EMAIL} alllowed for emailing a batch of documents. Please use a smaller range or refine your selection.")
            Else
                If totalImageCount > MAX_IMAGES_TO_EMAIL Then

                    result.Warnings.Add($"Search results exceed the maximum image count of {MAX_IMAGES_TO_EMAIL} alllowed for emailing a batch of documents. You will not be able to select the ""All Documents"" option on the email form.")
                    result.AllowAllDocumentsOption = False
                ElseIf totalSelectedImageCount > MAX_IMAGES_TO_EMAIL Then

                    result.Warnings.Add($"The selected documents exceed the maximum image count of {MAX_IMAGES_TO_EMAIL} alllowed for emailing a batch of documents. You will not be able to select the ""Selected Documents"" option on the email form.")
                    result.AllowSelectedDocumentsOption = False
                End If
            End If

            'Private image validation (only process if we have not already generated errors for the images)
            If Not result.Errors.Any Then

                'Run validation on images
                allContainPrivateImages = docService.DoDocumentsContainOnlyPrivateImages(allItemsExcludingBirthDepartment)
                ' Calls the "only private images" check on the selected IDs. When True, only the
                ' selected option is turned off.
                selectedDoNotContainPrivateImages = docService.DoDocumentsContainOnlyPrivateImages(selectedItemsExcludingBirthDepartment)

                'Process results
                If allContainPrivateImages Then

                    'Add error message
                    result.Errors.Add("The search results contain only private images that cannot be emailed from search results.")
                End If
                If selectedDoNotContainPrivateImages Then

                    result.Warnings.Add("The selected documents only contain private that cannot be emailed from search results. You will not be able to select the ""Selected Documents"" option on the email form.")
                    result.AllowSelectedDocumentsOption = False
                End If
                ' The "any private images" checks run only when the "only private" check on all
                ' results added no error.
                If Not result.Errors.Any Then
                    anyContainPrivateImages = docService.DoDocumentsContainAnyPrivateImages(allItemsExcludingBirthDepartment)
                    anySelectedContainPrivateImages = docService.DoDocumentsContainAnyPrivateImages(selectedItemsExcludingBirthDepartment)
                    ' Each of these two warnings is added on its own, so both can appear
                    ' together.
                    If anyContainPrivateImages AndAlso Not allContainPrivateImages Then

                        result.Warnings.Add("The search results contain private images that will be omitted from the email attachments. This is only applicable if you select the ""All Documents"" option on the email form.")
                    End If
                    If anySelectedContainPrivateImages AndAlso Not selectedDoNotContainPrivateImages Then

                        result.Warnings.Add("The selected documents contain private images that will be omitted from the email attachments form due to tracking with birth documents. This is only applicable if you select the ""Selected Documents"" option on the email form.")
                    End If
                End If

            End If

            ' Errors and warnings may both be filled. The caller shows only the errors in that
            ' case.
            Return result

        End Function

    End Class
End Namespace
