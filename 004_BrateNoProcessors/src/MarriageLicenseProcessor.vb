' Serves marriage-license data to callers, mostly by handing each request straight to a
' MarriageLicenseDal and returning its result unchanged. Two methods do their own work.
' GetMarriageStateFromString turns a state name into a MarriageStates value, and
' GetRecordedImageInfo gathers a license's document images from disk as Base64 text. The three
' DALs sit behind Lazy wrappers set up by _InitializeDals, so a DAL is only constructed when a
' method first reads its Value. Each DAL receives the connection string passed to the constructor,
' or is built with its parameterless constructor when none was given.
Imports BrateNo.Common.Entities
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.Enums
Imports BrateNo.DataAccess.DAL
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.POCO
Imports System.IO

Public Class MarriageLicenseProcessor
    ''' <summary>
    ''' Both constructors assign each Lazy field in _InitializeDals, so none is Nothing after
    ''' construction. The first .Value call runs the matching _Load function, and later calls reuse
    ''' that same DAL instance.
    ''' </summary>
    Private _marriageLicenseDal As Lazy(Of MarriageLicenseDal)
    Private _documentDal As Lazy(Of DocumentDal)
    Private _optionsDal As Lazy(Of OptionsDal)
    ''' <summary>
    ''' Stays Nothing when the parameterless constructor is used; the _Load functions treat Nothing,
    ''' empty and whitespace-only values the same way.
    ''' </summary>
    Private _connectionString As String

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New()
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        ' The loader lambdas read _connectionString only when a DAL is first used, so they see the
        ' value set above.
        _InitializeDals()
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetGenderEntities() As List(Of MarriageGenderEntity)
        Return _marriageLicenseDal.Value.GetGenderEntities()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetMarriageEndReasonEntity(criteria As MarriageEndReasonCriteria) As MarriageEndReasonEntity
        Return _marriageLicenseDal.Value.GetMarriageEndReasonEntity(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetMarriageFieldsForState(marriageState As MarriageStates, context As FieldValidationContexts) As List(Of MarriageStateFieldEntity)
        Return _marriageLicenseDal.Value.GetMarriageFieldsForState(marriageState, context)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetMarriageFieldTypes() As List(Of MarriageFieldTypeEntity)
        Return _marriageLicenseDal.Value.GetMarriageFieldTypes()
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetMinimalMarriageInfo(licenseId As Integer) As MarriageInfoMinimal
        Return _marriageLicenseDal.Value.GetMinimalMarriageInfo(licenseId)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetMarriageRaceEntity(criteria As MarriageRaceCriteria) As MarriageRaceEntity
        Return _marriageLicenseDal.Value.GetMarriageRaceEntity(criteria)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetMarriageStateEntity(criteria As StateCriteria) As MarriageStateEntity
        Return _marriageLicenseDal.Value.GetMarriageStateEntity(criteria)
    End Function

    ''' <summary>
    ''' Matches the text against the names of seven MarriageStates members, ignoring case, so
    ''' "arizona" and "ARIZONA" both give MarriageStates.Arizona. Text that matches none, such as
    ''' the abbreviation "AZ", leaves selectedState at the enum's zero value. A Nothing argument
    ''' throws NullReferenceException at the first Equals, since Equals is called on the argument
    ''' itself.
    ''' </summary>
    Public Function GetMarriageStateFromString(stateString As String) As MarriageStates
        Dim selectedState As MarriageStates
        If stateString.Equals(MarriageStates.Maryland.ToString(), StringComparison.OrdinalIgnoreCase) Then
            selectedState = MarriageStates.Maryland
        ElseIf stateString.Equals(MarriageStates.Arizona.ToString(), StringComparison.OrdinalIgnoreCase) Then
            selectedState = MarriageStates.Arizona
        ElseIf stateString.Equals(MarriageStates.Michigan.ToString(), StringComparison.OrdinalIgnoreCase) Then
            selectedState = MarriageStates.Michigan
        ElseIf stateString.Equals(MarriageStates.Virginia.ToString(), StringComparison.OrdinalIgnoreCase) Then
            selectedState = MarriageStates.Virginia
        ElseIf stateString.Equals(MarriageStates.California.ToString(), StringComparison.OrdinalIgnoreCase) Then
            selectedState = MarriageStates.California
        ElseIf stateString.Equals(MarriageStates.Washington.ToString(), StringComparison.OrdinalIgnoreCase) Then
            selectedState = MarriageStates.Washington
        ElseIf stateString.Equals(MarriageStates.Wisconsin.ToString(), StringComparison.OrdinalIgnoreCase) Then
            selectedState = MarriageStates.Wisconsin
        End If

        Return selectedState
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetRaces(onlyRacesWithExportValue As Boolean, includeInactive As Boolean) As List(Of MarriageRaceEntity)
        Return _marriageLicenseDal.Value.GetRaces(onlyRacesWithExportValue, includeInactive)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function GetRaceExportValue(raceID As Integer) As String
        Return _marriageLicenseDal.Value.GetRaceExportValue(raceID).Value
    End Function

    Public Function GetRecordedImageInfo(licenseId As Integer) As List(Of MarriageExportImageInfo)
        ' The option is read on every call, and its trailing backslashes are trimmed, so a value
        ' ending in "\res\" is used as ending in "\res" before the image folders are joined to it.
        Dim resourceFilePath As String = _optionsDal.Value.GetOptionValue(New OptionCriteria() With {.OptionKey = "resource_path"}).TrimEnd("\"c)
        Dim imagePath As String
        Dim imageInfoList As New List(Of MarriageExportImageInfo)
        Dim licenseEntity As MarriageLicenseEntity = _marriageLicenseDal.Value.GetLicenseEntity(licenseId)
        Dim imageEntity As ImageEntity
        Dim imageEntityList As List(Of ImageEntity)
        Dim imageInfo As MarriageExportImageInfo
        Dim imageAsBytes As Byte()

        ' Images of the license's main document come first; a DocumentID of Nothing, zero or below
        ' skips this pass entirely.
        If licenseEntity.DocumentID.HasValue AndAlso licenseEntity.DocumentID.Value > 0 Then
            imageEntityList = _documentDal.Value.GetImagesForDocument(licenseEntity.DocumentID.Value)

            For Each imageEntity In imageEntityList
                imageInfo = New MarriageExportImageInfo
                imageInfo.ImageAsBase64String = String.Empty
                imageInfo.ImageId = imageEntity.ImageId

                ' Each file is looked for at <resource path>\images\<RelativePath>\<Filename>.
                ' Path.Combine drops everything before a rooted part, so the resource path is kept
                ' only while both image columns are relative.
                imagePath = Path.Combine(resourceFilePath, "images", imageEntity.RelativePath, imageEntity.Filename)
                ' Rows whose file is missing are skipped without any report, so the list can be
                ' shorter than the image rows. The empty Base64 text set above is never returned,
                ' because only entries filled from a found file are added.
                If File.Exists(imagePath) Then
                    ' The whole file is read into memory and Base64-encoded, which makes the text
                    ' about four thirds of the file's size; a 3,000-byte file gives 4,000
                    ' characters.
                    imageAsBytes = File.ReadAllBytes(imagePath)
                    imageInfo.ImageAsBase64String = Convert.ToBase64String(imageAsBytes)
                    imageInfo.ImageFileInfo = New FileInfo(imagePath)
                    imageInfoList.Add(imageInfo)
                End If
            Next
        End If

        ' Images of the recorded document are appended after the main document's images using the
        ' same steps; if RecordedDocID equals DocumentID, the same images are added twice.
        If licenseEntity.RecordedDocID.HasValue AndAlso licenseEntity.RecordedDocID.Value > 0 Then
            imageEntityList = _documentDal.Value.GetImagesForDocument(licenseEntity.RecordedDocID.Value)

            For Each imageEntity In imageEntityList
                imageInfo = New MarriageExportImageInfo
                imageInfo.ImageAsBase64String = String.Empty
                imageInfo.ImageId = imageEntity.ImageId

                imagePath = Path.Combine(resourceFilePath, "images", imageEntity.RelativePath, imageEntity.Filename)
                If File.Exists(imagePath) Then
                    imageAsBytes = File.ReadAllBytes(imagePath)
                    imageInfo.ImageAsBase64String = Convert.ToBase64String(imageAsBytes)
                    imageInfo.ImageFileInfo = New FileInfo(imagePath)
                    imageInfoList.Add(imageInfo)
                End If
            Next
        End If

        ' Empty when neither document ID is positive or no image file exists on disk.
        Return imageInfoList
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function IsLicenseNumberUsed(licenseNumberToCheck As String, licenseIdToIgnore As Integer) As Boolean
        Return _marriageLicenseDal.Value.IsLicenseNumberUsed(licenseNumberToCheck, licenseIdToIgnore)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Function IsMasterControlNumberUsed(masterControlNumber As String) As Boolean
        Return _marriageLicenseDal.Value.IsMasterControlNumberUsed(masterControlNumber)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.DelegatesToDal)>
    Public Sub UpdateMarriageLicenseSettings(marriageStateFieldEntities As List(Of MarriageStateFieldEntity))
        _marriageLicenseDal.Value.UpdateMarriageLicenseSettings(marriageStateFieldEntities)
    End Sub

#Region "Methods for Lazy Loading in the Processor"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Sub _InitializeDals()
        ' Each lambda defers to a _Load function, so nothing touches the data layer until a
        ' processor method first needs that DAL.
        _marriageLicenseDal = New Lazy(Of MarriageLicenseDal)(Function() Me._LoadMarriageLicenseDal)
        _documentDal = New Lazy(Of DocumentDal)(Function() Me._LoadDocumentDal)
        _optionsDal = New Lazy(Of OptionsDal)(Function() Me._LoadOptionsDal)
    End Sub

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadMarriageLicenseDal() As MarriageLicenseDal
        ' A blank connection string falls back to the DAL's parameterless constructor, and
        ' anything else is passed through as given. _LoadDocumentDal and _LoadOptionsDal follow
        ' the same rule.
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New MarriageLicenseDal
        Else
            Return New MarriageLicenseDal(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadDocumentDal() As DocumentDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New DocumentDal
        Else
            Return New DocumentDal(_connectionString)
        End If
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.Constructor)>
    Private Function _LoadOptionsDal() As OptionsDal
        If String.IsNullOrWhiteSpace(_connectionString) Then
            Return New OptionsDal
        Else
            Return New OptionsDal(_connectionString)
        End If
    End Function

#End Region

End Class
