Imports System.IO
Imports Ionic.Zip
Imports BrateNo.Common
Imports BrateNo.Common.Arguments
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Core.Interfaces
Imports BrateNo.Common.Events
Imports BrateNo.Common.Core
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Enums

Public Class BookVaultProcessor

    Private Const IMAGE_DIRECTORY As String = "Images"

#Region "Data Access Objects"

    Private _bookVaultDal As Lazy(Of BookVaultDal)
    Private _optionsDal As Lazy(Of OptionsDal)

#End Region

    Private ReadOnly _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Function GetParentId(bookVaultId As Integer) As Integer?
        Return _bookVaultDal.Value.GetParentId(bookVaultId)
    End Function

    Public Sub SaveVault(ByRef vaultEntity As BookVaultEntity)
        ' An ID of 0 marks a new vault, which is added; any other ID updates the existing row.
        If vaultEntity.BookVaultID = 0 Then
            _bookVaultDal.Value.AddBookVault(vaultEntity)
        Else
            _bookVaultDal.Value.UpdateBookVault(vaultEntity)
        End If
    End Sub

    Public Sub SaveImage(ByRef imageEntity As BookVaultImageEntity)
        ' An ID of 0 marks a new image, which is added; any other ID updates the existing row.
        If imageEntity.BookVaultImagesID = 0 Then
            _bookVaultDal.Value.AddBookVaultImage(imageEntity)
        Else
            _bookVaultDal.Value.UpdateBookVaultImage(imageEntity)
        End If
    End Sub

    Public Sub DeleteListingImages(criteria As BookVaultCriteria, resourcePath As String)
        Dim images = _bookVaultDal.Value.GetImagesByParent(criteria)

        For Each image In images
            DeleteImage(image, resourcePath)
        Next
    End Sub

    Public Sub DeleteImage(ByRef imageEntity As BookVaultImageEntity, resourcePath As String)
        ' The database row is removed before the file, so if the file delete throws, the row is
        ' already gone.
        _bookVaultDal.Value.DeleteImage(imageEntity)

        ' The file lives at resourcePath\Images\RelativePath\FileName.
        File.Delete(Path.Combine(resourcePath, IMAGE_DIRECTORY, imageEntity.RelativePath, imageEntity.FileName))
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Function GetVaultCount() As Integer
        Return _bookVaultDal.Value.GetVaultCount
    End Function

    ''' <summary>
    ''' Exports all book vault images to local disk, recreating 
    ''' the virtual vault and sub-vault structure
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsLocalAccess)>
    Public Sub ExportBookVault(args As ExportBookVaultArgs)
        Dim criteria As New BookVaultCriteria With {
                .IncludeRestricted = args.IncludeRestricted,
                .IncludeInactive = args.IncludeInactive
            }

        ' A given vault ID exports that vault only; otherwise all top-level vaults are exported.
        If args.BookVaultId.HasValue Then
            criteria.BookVaultID = args.BookVaultId.Value
        Else
            criteria.OnlyTopLevelItems = True
        End If

        Dim results = _bookVaultDal.Value.GetBookVaultEntities(criteria)

        ' With no results or a top-level first result the base path is empty; otherwise it is the
        ' chain of ancestor names, such as "Atlas\Maps".
        Dim baseExportPath = If(Not results.Any OrElse
                                Not results(0).ParentID.HasValue OrElse
                                Not results(0).ParentID.HasValue _
            , String.Empty, _GetBookVaultParentPath(results(0).ParentID.Value))

        Dim subDirectoryName = baseExportPath
        ' The export path is rewritten on args itself, so the caller sees the "book_vault"
        ' subfolder afterwards.
        args.ExportPath = Path.Combine(args.ExportPath, "book_vault")

        Dim exportSubPath As String
        Dim exportSubDirInformation As DirectoryInfo

        'create the master directory where all items will exist after they are exported
        'if this root directory already exists, then clean it

        If Directory.Exists(args.ExportPath) Then
            Dim dirclean As New DirectoryInfo(args.ExportPath)
            _TraverseDirectory(dirclean)
        End If
        Directory.CreateDirectory(args.ExportPath)

        exportSubDirInformation = New DirectoryInfo(args.ExportPath)

        'Creating all sub-directory based on the data from the database.
        'find all items that are children of virtual vaults

        criteria.OnlyTopLevelItems = False

        For Each item In results
            'set the ParentIDFilter of the original criteria - this will filter child vaults
            criteria.ParentIdFilter = item.BookVaultID

            'get all child vaults for the selected parent vault
            Dim retrieve As New BookVaultCriteria
            ' A separate criteria is built so that BookVaultID does not narrow this child check.
            retrieve.ParentIDFilter = criteria.ParentIdFilter
            retrieve.IncludeInactive = criteria.IncludeInactive
            retrieve.IncludeRestricted = criteria.IncludeRestricted

            Dim children = _bookVaultDal.Value.GetBookVaultEntities(retrieve)

            If children.Any Then
                'the parent has children that are also parents. Create a directory and recurse.
                exportSubPath = Path.Combine(args.ExportPath, subDirectoryName, item.Name.ReplaceInvalidWindowsCharacters("_"))

                Directory.CreateDirectory(exportSubPath)
            Else
                'no children - create the directory for files
                exportSubPath = Path.Combine(args.ExportPath, subDirectoryName, item.Name.ReplaceInvalidWindowsCharacters("_"))

                If Not Directory.Exists(exportSubPath) Then
                    Directory.CreateDirectory(exportSubPath)
                End If
            End If

            'When the parent has child vaults, recurse those entities for export
            _RecurseBookVaultEntitiesForExport(criteria, exportSubPath)
        Next

        If args.CreateZip Then
            Using zip As New ZipFile()
                ' The archive is named by day only, using "yyyyMMdd", so every export made on the
                ' same day targets the same zip file name.
                Dim today As String = Now.ToString("yyyyMMdd")
                Dim zipFileName As String = $"BookVaultExport_{today}.zip"

                Dim existingZips As List(Of String) = exportSubDirInformation.GetFiles().Where(Function(existingFile) existingFile.Extension.Equals(".zip", StringComparison.OrdinalIgnoreCase)).Select(Function(existingFile) existingFile.Name).ToList()
                ' The export root is added under the entry folder "book_vault", and the names of
                ' zip files already in that root, collected just before, are removed so they are
                ' not packed into the new archive.
                zip.AddDirectory(args.ExportPath, "book_vault")
                zip.RemoveEntries(existingZips)
                zip.Save(Path.Combine(args.ExportPath, zipFileName))

                ' Cleanup the root export folder
                Dim subDirs As DirectoryInfo() = exportSubDirInformation.GetDirectories()
                For Each [sub] As DirectoryInfo In subDirs
                    Dim tifFiles As FileInfo() = [sub].GetFiles("*.tif*")
                    For Each tifFile As FileInfo In tifFiles
                        tifFile.Delete()
                    Next
                    [sub].Delete(True)
                Next

                Dim bmpFiles As FileInfo() = exportSubDirInformation.GetFiles("*.tif*")
                For Each bmpFile As FileInfo In bmpFiles
                    bmpFile.Delete()
                Next
            End Using
        End If


    End Sub

    ''' <summary>
    ''' Recursively count the number of records that would be exported.
    ''' </summary>
    ''' <param name="args">The arguments for how the export should be performed.</param>
    ''' <returns>The total number of records to be exported.</returns>
    Public Function GetExportMax(args As ExportBookVaultArgs) As Integer
        Dim criteria As New BookVaultCriteria With {
                .IncludeRestricted = args.IncludeRestricted,
                .IncludeInactive = args.IncludeInactive
        }

        ' The selection here must stay the same as in ExportBookVault, or the progress maximum
        ' will not match the export.
        If args.BookVaultId.HasValue Then
            criteria.BookVaultID = args.BookVaultId.Value
        Else
            criteria.OnlyTopLevelItems = True
        End If

        Dim results = _bookVaultDal.Value.GetBookVaultEntities(criteria)

        Dim exportMax As Integer

        criteria.OnlyTopLevelItems = False

        'find all items that are children of virtual vaults
        For Each item In results
            'set the ParentIDFilter of the original criteria - this will filter child vaults
            criteria.ParentIdFilter = item.BookVaultID

            ' The total is the sum, over each selected vault, of the images found beneath it.
            exportMax += _RecurseBookVaultEntitiesForExportMaxCount(criteria)
        Next

        Return exportMax
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Function GetImagesCount() As Integer
        Return _bookVaultDal.Value.GetImagesCount
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Function HasActiveChildren(bookVaultId As Integer) As Boolean
        Return _bookVaultDal.Value.HasActiveChildren(bookVaultId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Function IsNameUsed(parentID As Integer?, bookVaultID As Integer, nameToCheck As String) As Boolean
        Return _bookVaultDal.Value.IsNameUsed(parentID, bookVaultID, nameToCheck)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Sub TruncateTables()
        _bookVaultDal.Value.TruncateTables()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Sub UpdateRemovedFlag(bookVaultID As Integer, removed As Boolean)
        _bookVaultDal.Value.UpdateRemovedFlag(bookVaultID, removed)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Sub UpdateRestrictedFlag(bookVaultId As Integer, isPrivate As Boolean)
        _bookVaultDal.Value.UpdateRestrictedFlag(bookVaultId, isPrivate)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsConnectionString)>
    Public Sub UpdateBookVaultItemName(bookVaultID As Integer, name As String)
        _bookVaultDal.Value.UpdateBookVaultItemName(bookVaultID, name)
    End Sub

#Region "Private Members"

    ''' <summary>
    ''' Generate the parent-level vault name folder path from the base virtual
    ''' folder to a single level above the lowest level container.
    ''' </summary>
    ''' <param name="parentId">The ID of the parent vault to start at.</param>
    ''' <returns>The path to the base folder.</returns>
    Private Function _GetBookVaultParentPath(parentId As Integer) As String
        Dim parentPath As String = String.Empty
        Dim entityParentId As Integer? = parentId

        While entityParentId.HasValue
            Dim nextParent As BookVaultEntity = _bookVaultDal.Value.GetBookVaultEntity(entityParentId.Value)

            If nextParent IsNot Nothing Then
                entityParentId = nextParent.ParentID
                ' Each ancestor is prepended, so the outermost vault ends up first; the loop stops
                ' at a vault with no ParentID.
                parentPath = Path.Combine(nextParent.Name.ReplaceInvalidWindowsCharacters("_"), parentPath)
            Else
                Exit While
            End If
        End While

        Return parentPath
    End Function

    ''' <summary>
    ''' Initializes the data access objects.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Sub _InitializeDals()
        ' The DALs are created on first use, so constructing the processor opens no data access.
        _bookVaultDal = New Lazy(Of BookVaultDal)(Function() _LoadBookVaultDal)
        _optionsDal = New Lazy(Of OptionsDal)(Function() _LoadOptionsDal)
    End Sub

    ''' <summary>
    ''' Loads the <see cref="BookVaultDal" /> object.
    ''' </summary>
    ''' <returns>Returns a new <see> <cref>BookVaultDal</cref> </see> object.</returns>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Function _LoadBookVaultDal() As BookVaultDal
        ' A missing or whitespace connection string falls back to the DAL's parameterless
        ' constructor.
        Return If(String.IsNullOrWhiteSpace(_connectionString),
                    New BookVaultDal(),
                    New BookVaultDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Function _LoadOptionsDal() As OptionsDal
        Return If(String.IsNullOrWhiteSpace(_connectionString),
                    New OptionsDal(),
                    New OptionsDal(_connectionString))
    End Function

    ''' <summary>
    ''' Exports the book vault records and there parent items recursively.
    ''' </summary>
    ''' <param name="criteria">Criteria used to determine what data to export.</param>
    ''' <param name="basePath">The base path of the current vault folder.</param>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsLocalAccess)>
    Private Sub _RecurseBookVaultEntitiesForExport(criteria As BookVaultCriteria, basePath As String)
        Dim exportPath As String
        Dim parentId = criteria.ParentIdFilter.Value

        ' Trailing backslashes are removed, turning "D:\res\" into "D:\res".
        Dim resourceFolderPath = _optionsDal.Value.GetOptionValue(New OptionCriteria($"resource_path")).TrimEnd("\")
        Dim imageBasePath = Path.Combine(resourceFolderPath, IMAGE_DIRECTORY)

        Dim bookVaultId = criteria.BookVaultID
        ' BookVaultID is cleared so the child query filters by parent only; the saved value is the
        ' fallback for image lookup below.
        criteria.BookVaultID = Nothing

        Dim results = _bookVaultDal.Value.GetBookVaultEntities(criteria)

        For Each item In results
            Dim children = _bookVaultDal.Value.GetBookVaultEntities(New BookVaultCriteria With {
                    .ParentIdFilter = item.BookVaultID,
                    .IncludeInactive = criteria.IncludeInactive,
                    .IncludeRestricted = criteria.IncludeRestricted
                })

            If children.Any Then
                'the parent has children that are also parents. Create a directory and recurse.
                exportPath = Path.Combine(basePath, item.Name.ReplaceInvalidWindowsCharacters("_"))

                Directory.CreateDirectory(exportPath)

                ' This criteria object is shared with the caller and every recursive call, so the
                ' ParentIdFilter is set back to this vault after the recursive call returns.
                criteria.ParentIdFilter = item.BookVaultID

                _RecurseBookVaultEntitiesForExport(criteria, exportPath)
                criteria.ParentIdFilter = parentId
            End If
        Next

        Dim images = _bookVaultDal.Value.GetImagesByParent(criteria)

        ' When nothing is found under the parent and a single vault was requested, that vault's
        ' own images are exported instead.
        If images.Count = 0 AndAlso bookVaultId.HasValue Then
            images = _bookVaultDal.Value.GetImagesByBookVault(bookVaultId.Value)
        End If

        'export images of the parent
        For Each image In images
            ' One progress event is published per image, whether or not its source file exists, so
            ' the count matches the image total from GetExportMax.
            Dim imagePath As String = Path.Combine(imageBasePath, image.RelativePath, image.FileName)
            Dim imageVault As String = _bookVaultDal.Value.GetBookVaultName(image.BookVaultID.Value)
            Dim fileInformation As New FileInfo(imagePath)
            ' The copy is named after its vault, not the source file, keeping the source
            ' extension: vault "Page 1" with "scan.tif" becomes "Page 1.tif".
            Dim destinationPath As String = Path.Combine(basePath, $"{imageVault.ReplaceInvalidWindowsCharacters("_")}{fileInformation.Extension}")

            'Check to see if the folder exists - create it if it does not
            ' ReSharper disable once AssignNullToNotNullAttribute
            If Not Directory.Exists(basePath) Then
                Directory.CreateDirectory(basePath)
            End If

            'Copy the file to the new path
            If File.Exists(imagePath) Then
                File.Copy(imagePath, destinationPath)

            End If

            'publish that export progress has changed
            BrateNoEventAggregator.GetEvent(Of BookVaultExportProgressChanged).Publish(Nothing)

        Next

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsLocalAccess)>
    Private Sub _TraverseDirectory(di As DirectoryInfo)
        ' Subfolders are handled first, so a folder is only considered for deletion after its
        ' children have been cleaned.
        For Each di_sub In di.GetDirectories
            _TraverseDirectory(di_sub)
        Next

        CleanAllFilesInDirectory(di)

        Dim fileCount As Integer

        fileCount = di.GetFiles().Count

        ' A folder that still has files is left in place, and errors from deleting it are ignored.
        If fileCount = 0 Then
            Try
                di.Delete(True)
            Catch ex As Exception

            End Try

        End If
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.InitializationCode)>
    Private Sub CleanAllFilesInDirectory(DirectoryToClean As DirectoryInfo)
        For Each f In DirectoryToClean.GetFiles
            ' The read-only flag is cleared because FileInfo.Delete fails on read-only files.
            f.IsReadOnly = False
            f.Delete()
            ' This pauses 50 ms after each file, so 200 files add 10 seconds.
            System.Threading.Thread.Sleep(50)
        Next

    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsLocalAccess)>
    Private Function _RecurseBookVaultEntitiesForExportMaxCount(criteria As BookVaultCriteria) As Integer
        Dim result As Integer
        Dim parentId = criteria.ParentIdFilter.Value

        Dim resourceFolderPath = _optionsDal.Value.GetOptionValue(New OptionCriteria($"resource_path")).TrimEnd("\")

        Dim bookVaultId = criteria.BookVaultID
        ' BookVaultID is cleared here for the same reason as in the export, so the count follows
        ' the same rules.
        criteria.BookVaultID = Nothing

        Dim results = _bookVaultDal.Value.GetBookVaultEntities(criteria)

        For Each item In results
            Dim children = _bookVaultDal.Value.GetBookVaultEntities(New BookVaultCriteria With {
                    .ParentIdFilter = item.BookVaultID,
                    .IncludeInactive = criteria.IncludeInactive,
                    .IncludeRestricted = criteria.IncludeRestricted
                })

            If children.Any Then
                'the parent has children that are also parents. Recurse.

                criteria.ParentIdFilter = item.BookVaultID
                result += _RecurseBookVaultEntitiesForExportMaxCount(criteria)
                criteria.ParentIdFilter = parentId
            End If

        Next

        Dim images = _bookVaultDal.Value.GetImagesByParent(criteria)

        If images.Count = 0 AndAlso bookVaultId.HasValue Then
            images = _bookVaultDal.Value.GetImagesByBookVault(bookVaultId.Value)
        End If

        ' Only images are counted; vault folders add nothing to the total.
        result += images.Count

        Return result
    End Function

#End Region

End Class
