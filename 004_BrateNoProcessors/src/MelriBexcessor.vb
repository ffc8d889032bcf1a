' Turns stored document images into attachment data for a document API and turns XML search
' filters into document search criteria. For each image the caller may see, the code reads the raw
' file, pulls out its embedded XMP packet and reads which annotation tool version wrote it. It
' then burns that tool's rectangle annotations onto a copy of the page as filled black boxes,
' makes the result bitonal and stores it as a base64 string. XML filters are applied in two passes
' over the same elements, single-value filters first and date ranges second. Data access objects
' are built lazily from one connection string, so none is created until first used.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.ServiceModel
Imports System.Text
Imports System.Transactions
Imports System.Xml
Imports System.Xml.Linq
Imports BrateNo.Common
Imports BrateNo.Common.Constants
Imports BrateNo.Common.Core.Attributes
Imports BrateNo.Common.Core.Extensions
Imports BrateNo.Common.Criteria
Imports BrateNo.Common.DocumentAPI
Imports BrateNo.Common.DocumentAPI.Document
Imports BrateNo.Common.Enums
Imports BrateNo.Common.Enums.DocumentOperations
Imports BrateNo.Common.Helpers
Imports BrateNo.Common.Interfaces
Imports BrateNo.Common.Models
Imports BrateNo.Common.POCO
Imports BrateNo.Common.Translation
Imports BrateNo.Common.Translation.Exceptions
Imports BrateNo.Common.Translation.Rules
Imports BrateNo.DataAccess.DAL
Imports BrateNo.DataAccess.Entities
Imports MoreLinq
Partial Public Class MelriBexcessor
    Private Const max_api_results As Integer = 500
    ''' <summary>
    ''' Gives a short weekday name, the day without a leading zero, a short month name, a 12-hour
    ''' time with an AM/PM designator, then a four-digit year; the attachment createdate uses it.
    ''' </summary>
    Private Const api_request_datetime_format As String = "ddd d MMM hh:mm:ss tt yyyy"

#Region "Fields"

    ''' <summary>
    ''' Each DAL is wrapped in Lazy so that building this class opens no data access; the object is
    ''' created on first .Value and then reused for the life of this instance.
    ''' </summary>
    Private _documentClassDal As Lazy(Of DocumentClassDal)

    Private _collateralDal As Lazy(Of CollateralInformationDal)
    Private _documentDal As Lazy(Of DocumentDal)
    Private _bookTypeDal As Lazy(Of BookTypeDal)
    Private _userDal As Lazy(Of UserDal)
    Private _optionsDal As Lazy(Of OptionsDal)
    Private _instrumentDal As Lazy(Of InstrumentDal)
    Private _assessorNumberDal As Lazy(Of AssessorNumberDal)
    Private _departmentDal As Lazy(Of DepartmentDal)
    Private _relatedDocumentDal As Lazy(Of RelatedDocumentDal)
    Private _idocSyncDal As Lazy(Of iDocExportDal)
    Private _eventLogDal As Lazy(Of EventLogDal)
    Private _imageDal As Lazy(Of ImageDal)
    ''' <summary>
    ''' Shared by every _Load* factory below; a blank value makes most of them use the DAL's
    ''' parameterless constructor.
    ''' </summary>
    Private ReadOnly _connectionString As String

#End Region

#Region "Construction"

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Public Sub New(connectionString As String)
        _connectionString = connectionString
        ' Only registers factories; no DAL exists until a method reads one of the Lazy values.
        _InitializeDals()
    End Sub

#End Region

#Region "Public Methods"

    Private _exportBook As Integer
    Private _exportPage As Integer

#End Region

#Region "Private Methods"

    ''' <summary>
    ''' Returns an image the caller must dispose. If there is no XMP, that is the loaded file image
    ''' itself; if there is, it is a new burned bitmap.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Function _BurnAnnotationData(fullPathToImage As String) As Image
        Dim xmp As String = _GetXMPDataFromImage(fullPathToImage)
        ' Image.FromFile keeps the file open until the image is disposed, so the image is disposed
        ' as soon as it has been redrawn.
        Dim bmp As Image = Image.FromFile(fullPathToImage)
        If Not String.IsNullOrWhiteSpace(xmp) Then
            ' The Using disposes the original after _BurnAnnotations has drawn it onto a new
            ' bitmap, so bmp ends up pointing only at the new image.
            Using loadedImage As Image = bmp
                bmp = _BurnAnnotations(bmp:=loadedImage, xmp:=xmp)
            End Using
        End If
        Return bmp
    End Function

    ''' <summary>
    ''' Copies the page into a 32bpp premultiplied ARGB bitmap, draws black rectangles for each
    ''' redaction on top, and returns the bitonal form of the result.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Function _BurnAnnotations(bmp As Image, xmp As String) As Bitmap
        Dim por As New XmlDocument
        Using burnedBitmap As New Bitmap(bmp.Width, bmp.Height, Imaging.PixelFormat.Format32bppPArgb)
        ' Copying the source DPI makes DrawImageUnscaled place the page pixel for pixel, so
        ' redaction coordinates line up with source pixels.
        burnedBitmap.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)
        Using g = Graphics.FromImage(burnedBitmap)
        g.DrawImageUnscaled(bmp, 0, 0)

        ' LoadXml throws if the extracted XMP text is not well-formed XML.
        por.LoadXml(xmp)
        ' A version of 0 means no creator tool element was found, which leaves redactionRootNode
        ' empty.
        Dim atalasoftVersionNumber As Decimal = _GetAtalasoftVersionNumberFromXMPData(por)
        Dim redactionRootNode As String = String.Empty
        Dim locationNode As String = String.Empty
        Dim sizeNode As String = String.Empty
        Dim rotationNode As String = String.Empty

        ' version differences in atalasoft annotations in xmp data
        ' version 7.x and higher
        If atalasoftVersionNumber >= 7.0 Then
            ' From version 7.0 up, rectangles sit under Items/RectangleData and carry Location,
            ' Size and Rotation as direct children.
            redactionRootNode = "//Items/RectangleData"
            locationNode = "Location"
            sizeNode = "Size"
            rotationNode = "Rotation"
        ElseIf atalasoftVersionNumber < 7.0 AndAlso atalasoftVersionNumber >= 1.0 Then
            ' From 1.0 up to below 7.0, the same values sit under a Data child of each
            ' RectangleAnnotation element.
            redactionRootNode = "//RectangleAnnotation"
            locationNode = "Data/Location"
            sizeNode = "Data/Size"
            rotationNode = "Data/Rotation"
        End If
        ' With no creator tool, or a version below 1, there are no known redactions to burn.
        If redactionRootNode <> String.Empty Then
            _BurnRedactions(graphics:=g, xmpXmlDocument:=por, redactionRootNode:=redactionRootNode, locationNode:=locationNode, sizeNode:=sizeNode, rotationNode:=rotationNode)
        End If
        End Using
        ' burnedBitmap is disposed when this Using ends, so only the result of ToBitonal leaves
        ' the method.
        Return burnedBitmap.ToBitonal
        End Using
    End Function

    ''' <summary>
    ''' Draws one black filled rectangle for each matched node, on the graphics surface of the
    ''' burned bitmap. A node missing any of the three children makes SelectSingleNode return
    ''' Nothing, and the InnerText access throws.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Sub _BurnRedactions(graphics As Graphics, xmpXmlDocument As XmlDocument, redactionRootNode As String, locationNode As String, sizeNode As String, rotationNode As String)
        ' Select the root redaction element
        For Each redactionNode As XmlNode In xmpXmlDocument.SelectNodes(redactionRootNode)
            ' Location of rectangle redaction
            Dim locationString As String = redactionNode.SelectSingleNode(locationNode).InnerText
            ' Values are "x,y" text. CDec parses with the current culture, so a comma decimal
            ' separator would split the value wrongly.
            Dim locationValues() As String = locationString.Split(","c)
            Dim decimalLocationX As Decimal = CDec(locationValues(0))
            Dim decimalLocationY As Decimal = CDec(locationValues(1))

            ' Size of rectangle redaction
            Dim sizeString As String = redactionNode.SelectSingleNode(sizeNode).InnerText
            Dim sizeValues() As String = sizeString.Split(","c)
            Dim width As Decimal = CDec(sizeValues(0))
            Dim height As Decimal = CDec(sizeValues(1))

            ' Rotation of the rectangle in degrees (atalasoft)
            Dim rotationString As String = redactionNode.SelectSingleNode(rotationNode).InnerText
            ' Rotation is in degrees. GDI+ turns positive angles clockwise on screen.
            Dim rotationInDegrees As Single = CSng(rotationString)
            ' Instantiate a rectangle that is rotated at the location with the correct width and height
            Dim rect As New Rectangle(Convert.ToInt32(decimalLocationX), Convert.ToInt32(decimalLocationY), Convert.ToInt32(width), Convert.ToInt32(height))

            ' Create a new matrix object that rotates around the top left point of the rectangle
            Using rotateMatrix As New Matrix
                ' Turning about the top-left corner matches the stored Location. Turning about the
                ' origin instead would move the box away from its place on the page.
                rotateMatrix.RotateAt(rotationInDegrees, New PointF(rect.Left, rect.Top))
                ' Transform the graphics object to be that of the matrix above
                graphics.Transform = rotateMatrix
                ' Fill the rectangle in the transformed graphics
                graphics.FillRectangle(brush:=Brushes.Black, rect:=rect)
                ' Without this reset, the next rectangle's rotation would be applied on top of
                ' this one.
                graphics.ResetTransform()
            End Using
        Next
    End Sub

    ''' <summary>
    '''  what is the version number of Atalasoft that created these annotations
    ''' </summary>
    ''' <param name="x">The XMPDocument Data</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Function _GetAtalasoftVersionNumberFromXMPData(x As XmlDocument) As Decimal
        ' Each xmp:CreatorTool element is parsed in turn, and the last one found sets the result.
        ' With none, the result stays 0.
        Dim _versionNumber As Decimal = 0
        Dim _foundAtalasoftVersions As Xml.XmlNodeList = x.GetElementsByTagName("xmp:CreatorTool")
        For Each element As XmlNode In _foundAtalasoftVersions
            Dim s As String = element.InnerText
            ' Takes the text from two characters before the last dot. "Tool 7.2" gives " 7.2",
            ' which is then trimmed to "7.2"; "Tool 10.4" gives "10.4". A dot at index 0 or 1
            ' makes Substring throw.
            s = s.Substring(s.LastIndexOf(".", StringComparison.OrdinalIgnoreCase) - 2)
            s = s.TrimStart(" "c)
            ' TryParse uses the current culture, and any text that does not parse stops the whole
            ' burn with an exception.
            If Not Decimal.TryParse(s, _versionNumber) Then
                Throw New InvalidOperationException($"The version of Atalasoft {s} is incompatible with the XMP data for this document")
            End If
        Next

        Return _versionNumber
    End Function

    ''' <summary>
    ''' searchCriteria is ByRef, so when the caller passes Nothing, its own variable also receives
    ''' the new instance that is returned.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Function _BuildCriteriaFromXMLSearchCriteria(xmlSearchCriteria As String, ByRef searchCriteria As DocumentSearchCriteria(Of DocumentAPISearchResultItem)) As DocumentSearchCriteria(Of DocumentAPISearchResultItem)

        'If no search criteria was passed in then go ahead and instantiate it here and return it
        If searchCriteria Is Nothing Then
            searchCriteria = New DocumentSearchCriteria(Of DocumentAPISearchResultItem)()
        End If

        'If XML criteria is provided then parse the XML into our search criteria 
        Dim xdoc As XDocument = XDocument.Parse(xmlSearchCriteria)
        ' Both passes get every searchFilters element anywhere in the document. Single filters run
        ' first, so a RECORDINGDATE range overrides a single RECORDINGDATE begin date. The input
        ' must be well-formed XML or XDocument.Parse throws. Each filter narrows the search: the
        ' criteria join filters by AND or OR only.
        Dim filters As List(Of XElement) = xdoc.Descendants("searchFilters").ToList()

        'If there were any single filters (string or datetime) then go ahead and parse them
        _BuildSingleCriteriaFromXMLSearchCriteria(searchCriteria, filters, SearchOperators.OperatorAnd)
        'If there were any range filters (dates or otherwise) then parse them
        _BuildRangeCriteriaFromXMLSearchCriteria(searchCriteria, filters, SearchOperators.OperatorAnd)


        Return searchCriteria
    End Function
    ''' <summary>
    ''' Only a RECORDINGDATE range is acted on. Other range names are read but ignored.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Sub _BuildRangeCriteriaFromXMLSearchCriteria(searchCriteria As DocumentSearchCriteria(Of DocumentAPISearchResultItem), searchXML As IEnumerable(Of XElement), searchOperator As SearchOperators)
        ' Parse range filters
        Dim rangeFilters As IEnumerable(Of XElement) = searchXML.Descendants("RangeFilter")
        ' searchXML.Descendants("RangeFilter") yields only elements named RangeFilter, so the If
        ' on the next line always holds.
        For Each dateRangeNode As XElement In rangeFilters
            If dateRangeNode.Name = "RangeFilter" Then

                ' When more than one endExclusive or beginInclusive element is present, only the
                ' first of each is used.
                Dim endDateValue As String = (From dateRangeItem As XElement In dateRangeNode.Descendants("endExclusive") Select dateRangeItem.Value).FirstOrDefault
                Dim beginDateValue As String = (From dateRangeItem As XElement In dateRangeNode.Descendants("beginInclusive") Select dateRangeItem.Value).FirstOrDefault
                ' A RangeFilter with no name attribute throws here. ToUpper makes the name match
                ' regardless of case.
                Dim rangeFilterName As String = dateRangeNode.Attribute("name").Value.ToUpper()

                Select Case rangeFilterName
                    Case "RECORDINGDATE"
                        Dim pDate As Date
                        ' Both values must parse as dates and begin must not be after end;
                        ' otherwise the criteria stay untouched, and any single-filter begin date
                        ' stays in place.
                        If IsDate(endDateValue) AndAlso IsDate(beginDateValue) AndAlso CDate(beginDateValue) <= CDate(endDateValue) Then
                            pDate = CDate(endDateValue)
                            ' Rebuilding the end date from its short date string drops any time
                            ' that was supplied. End day D becomes D 23:59:59, so records from any
                            ' time on D still match.
                            Dim newEndDateString As String = $"{pDate.ToShortDateString()} 23:59:59"
                            'Because we have a range we need to include all documents on the desired 
                            'final recording date hence the midnight time value
                            Dim newEndDate As Date = CDate(newEndDateString)
                            With searchCriteria
                                ' Both ends and the operator are set together, so a range always
                                ' replaces a begin date set earlier by a single filter.
                                .RecordedDateBeginFilter = CDate(beginDateValue)
                                .RecordedDateEndFilter = newEndDate
                                .RecordedDateSearchOperator = searchOperator
                            End With
                        End If
                End Select
            Else
                'if we have Operators, we have to make a call to that function here
                _BuildCriteriaFromXMLSearchCriteria(String.Empty, searchCriteria)
            End If
        Next
    End Sub

    ''' <summary>
    '''  Pull out all the single entry Filters here.  This includes strings and dates
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Sub _BuildSingleCriteriaFromXMLSearchCriteria(ByRef searchCriteria As DocumentSearchCriteria(Of DocumentAPISearchResultItem), searchXML As IEnumerable(Of XElement), searchOperator As SearchOperators)
        ' Parse single filters
        Dim singleFilters As IEnumerable(Of XElement) = searchXML.Descendants("Filter")
        ' Filters are handled in document order. For every name except RECORDINGDATE, a later
        ' filter with the same name overwrites an earlier one.
        For Each singleFilter As XElement In singleFilters
            If singleFilter.Name = "Filter" Then
                Dim singleFilterValue As String = singleFilter.Value
                ' A Filter without a name attribute throws here. Names that match no case below
                ' are silently skipped.
                Dim singleFilterName As String = singleFilter.Attribute("name").Value.ToUpper()

                Select Case singleFilterName
                    Case "RECORDINGDATE"
                        ' Only accept the first recording date that comes across - throw away the rest
                        If Not IsDate(searchCriteria.RecordedDateBeginFilter) Then

                            ' CDate throws on text that is not a date, and that stops the whole
                            ' build.
                            searchCriteria.RecordedDateBeginFilter = CDate(singleFilterValue)
                            searchCriteria.RecordedDateSearchOperator = searchOperator
                        End If
                    Case "DOCID"
                        ' CInt throws on a non-numeric DOCID and rounds a fractional one.
                        searchCriteria.DocumentId = CInt(singleFilterValue)
                        searchCriteria.DocumentIdSearchOperator = searchOperator
                    Case "DOCNUMBER"
                        searchCriteria.DocumentNumber = singleFilterValue
                        searchCriteria.DocumentNumberSearchOperator = searchOperator
                    Case "INSTRUMENT"
                        searchCriteria.InstrumentCode = singleFilterValue
                        searchCriteria.InstrumentCodeSearchOperator = searchOperator
                    Case "FILENUMBER"
                        searchCriteria.FileNumber = singleFilterValue
                        searchCriteria.FileNumberSearchOperator = searchOperator
                    Case "ASSESSOR"
                        searchCriteria.AssessorNumber = singleFilterValue
                        searchCriteria.AssessorNumberSearchOperator = searchOperator
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the whole file into memory as UTF-8 text and returns the text from "&lt;x:xmpmeta"
    ''' through the closing tag, or an empty string when the opening tag is not found after the
    ''' first character.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Function _GetXMPDataFromImage(fullPathToImage As String) As String
        Dim bytData() As Byte
        ' Decode the file as UTF-8 text
        Dim utf8 As New UTF8Encoding()
        Dim sTemp As String

        Dim xmp As String = String.Empty
        Using _FS As New FileStream(fullPathToImage, FileMode.Open, FileAccess.Read)
            ' The array is sized to the file length. CInt throws for files over Integer.MaxValue
            ' bytes.
            ReDim bytData(CInt(_FS.Length - 1))
            _FS.Read(bytData, 0, CInt(_FS.Length))
            ' Binary image bytes decode to replacement characters, but the ASCII XMP markup keeps
            ' its text, so IndexOf can still find it.
            sTemp = utf8.GetString(bytData)

            ' Extract just the XMP portion of the file
            Dim iXMPStart As Integer = sTemp.IndexOf("<x:xmpmeta", StringComparison.OrdinalIgnoreCase)
            If iXMPStart > 0 Then
                ' Adding 12, the length of "</x:xmpmeta>", keeps the closing tag in the result.
                ' For example, a start at 100 and a closing tag at 500 give a 412-character
                ' packet.
                Dim iXMPEnd As Integer = sTemp.IndexOf("</x:xmpmeta>", StringComparison.OrdinalIgnoreCase) + 12
                xmp = sTemp.Substring(iXMPStart, iXMPEnd - iXMPStart)
            End If
        End Using
        Return xmp
    End Function

#Region "Initializations"

    ''' <summary>
    ''' Each Lazy calls its factory once, on first .Value, so a DAL is only built if some method
    ''' actually uses it.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Sub _InitializeDals()
        _documentDal = New Lazy(Of DocumentDal)(Function() _LoadDocumentDal())
        _documentClassDal = New Lazy(Of DocumentClassDal)(Function() _LoadDocumentClassDal())
        _optionsDal = New Lazy(Of OptionsDal)(Function() _LoadOptionsDal())
        _userDal = New Lazy(Of UserDal)(Function() _LoadUserDal())
        _instrumentDal = New Lazy(Of InstrumentDal)(Function() _LoadInstrumentDal())
        _bookTypeDal = New Lazy(Of BookTypeDal)(Function() _LoadBookTypeDal())
        _assessorNumberDal = New Lazy(Of AssessorNumberDal)(Function() _LoadAddessorNumberDal())
        _departmentDal = New Lazy(Of DepartmentDal)(Function() _LoadDepartmentDal())
        _relatedDocumentDal = New Lazy(Of RelatedDocumentDal)(Function() _LoadRelatedDocumentDal())
        _idocSyncDal = New Lazy(Of iDocExportDal)(Function() _LoadIDocSyncDal())
        _eventLogDal = New Lazy(Of EventLogDal)(Function() _LoadEventLogDal())
        _imageDal = New Lazy(Of ImageDal)(Function() _LoadImageDal())
        _collateralDal = New Lazy(Of CollateralInformationDal)(Function() _LoadCollateralDal())
    End Sub

    ''' <summary>
    ''' This and the similar _Load* factories use the DAL's parameterless constructor when the
    ''' connection string is blank, and pass the string otherwise.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadAddessorNumberDal() As AssessorNumberDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New AssessorNumberDal(), New AssessorNumberDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadDepartmentDal() As DepartmentDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New DepartmentDal(), New DepartmentDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    <System.Diagnostics.CodeAnalysis.ExcludeFromCodeCoverage>
    Private Function _LoadCollateralDal() As CollateralInformationDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New CollateralInformationDal(), New CollateralInformationDal(_connectionString))
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadRelatedDocumentDal() As RelatedDocumentDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New RelatedDocumentDal(), New RelatedDocumentDal(_connectionString))
    End Function


    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadIDocSyncDal() As iDocExportDal
        ' Unlike the other factories, this one always passes _connectionString, even when it is
        ' blank.
        Return New iDocExportDal(_connectionString)
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadEventLogDal() As EventLogDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New EventLogDal(), New EventLogDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadBookTypeDal() As BookTypeDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New BookTypeDal(), New BookTypeDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadImageDal() As ImageDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New ImageDal(), New ImageDal(_connectionString))
    End Function

    ''' <summary>
    ''' Reading _documentDal.Value here builds the DocumentDal on the first call.
    ''' </summary>
    Public Function GetImagesForDocument(documentId As Integer) As List(Of Entities.ImageEntity)
        Return _documentDal.Value.GetImagesForDocument(documentId)
    End Function


    ''' <summary>
    ''' Builds one multiimage attachment for a document. The image list keeps the order returned by
    ''' GetImagesForDocument, and an image the caller may not see still gets an entry, holding only
    ''' its mimetype.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.NeedsRefactoring)>
    Private Function _LoadDocumentAPIImages(documentId As Integer, documentCreateDate As Date, includeImages As Boolean, authorizedToViewPrivateImages As Boolean,
                                            authorizedToViewNonValidatedImages As Boolean, isDocumentValidated As Boolean) _
                                            As documentSetDocumentAttachments

        Dim attachments = New documentSetDocumentAttachments()
        Dim imageFiles As List(Of Entities.ImageEntity) = _documentDal.Value.GetImagesForDocument(documentId)
        Dim privateImageTypeIds As New List(Of Integer)
        ' With no images, multiimage is left Nothing, the loop below never runs, and an empty
        ' attachments object is returned.
        If imageFiles.Any() Then

            'Build documentSetDocumentAttachments.multiimage
            attachments.multiimage = New documentSetDocumentAttachmentsMultiimage()
            attachments.multiimage.image = New List(Of documentSetDocumentAttachmentsMultiimageImage)
            attachments.multiimage.code = "Public"
            attachments.multiimage.createdate = documentCreateDate.ToString(api_request_datetime_format)
            ' The ".A0" suffix on the document id marks this as the document's first attachment.
            attachments.multiimage.documentid = $"{documentId}.A0"
            attachments.multiimage.mimetype = "application/mpdoc"
            attachments.multiimage.modificationdate = String.Empty
            attachments.multiimage.title = "Attachment1"

            ' Private image type ids are fetched only when there are images to check.
            privateImageTypeIds = _documentDal.Value.GetPrivateImageTypeIds()
        End If


        '<attachments>
        '   <multiimage code = "Public" createdate="Thu 18 Sep 02:02:55 PM 2014" documentid="1.A0" mimetype="application/mpdoc" modificationdate="" title="Attachment1">
        '       <image mimetype="image/tiff">milliput dale 4 blue .jpg</image>       
        '   </multiimage>
        '</attachments>

        Dim image As New documentSetDocumentAttachmentsMultiimageImage
        ' image is recreated at the start of each iteration, so an exception never leaves the
        ' previous image's data in the new entry.
        For Each imageFile In imageFiles
            Try
                image = New documentSetDocumentAttachmentsMultiimageImage()
                image.mimetype = "image/tiff"

                If includeImages Then
                    ' The image passes when it has no type, its type is not private, or it is
                    ' private and the caller may view private images.
                    If Not imageFile.ImageTypeId.HasValue OrElse Not privateImageTypeIds.Contains(imageFile.ImageTypeId.Value) OrElse (privateImageTypeIds.Contains(imageFile.ImageTypeId.Value) AndAlso authorizedToViewPrivateImages) Then
                        ' This reduces to the document being validated, or the caller being
                        ' allowed to see images of documents that are not validated.
                        If isDocumentValidated OrElse (isDocumentValidated = False AndAlso authorizedToViewNonValidatedImages) Then

                            ' The option is read again for every image. Trailing backslashes are
                            ' trimmed, so "D:\res\" with "sub" and "a.tif" gives
                            ' "D:\res\images\sub\a.tif"; a missing option makes TrimEnd throw, and
                            ' the Catch records that.
                            Dim imageBasePath As String = _optionsDal.Value.GetOptionValue(New OptionCriteria() With {.OptionKey = "resource_path"}).TrimEnd("\"c)
                            Dim fullPathToImage As String = Path.Combine(imageBasePath, "images", imageFile.RelativePath, imageFile.Filename)
                            'handle missing image files here
                            If (File.Exists(fullPathToImage)) Then
                                ' The burned bitmap is disposed once its bytes have been copied
                                ' out, which also frees the file image disposed inside
                                ' _BurnAnnotationData.
                                Using tiffBitmap = CType(_BurnAnnotationData(fullPathToImage), Bitmap)
                                    Dim bytes = tiffBitmap.ToMemoryStream().ToArray()
                                    'put them into the data file here
                                    image.Value = Convert.ToBase64String(bytes)
                                End Using
                            Else
                                ' A file that is missing does not stop the export; its entry
                                ' carries this message instead of base64 data.
                                image.Value = $"File.Exists fails for the path: {fullPathToImage}"

                            End If

                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any failure, including a bad XMP packet or an unknown tool version, puts the
                ' exception text in Value, and the entry is still added below.
                image.Value = ex.ToString
            End Try

            attachments.multiimage.image.Add(image)
        Next

        Return attachments
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadDocumentClassDal() As DocumentClassDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New DocumentClassDal(), New DocumentClassDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadDocumentDal() As DocumentDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New DocumentDal(), New DocumentDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadInstrumentDal() As InstrumentDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New InstrumentDal(), New InstrumentDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadOptionsDal() As OptionsDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New OptionsDal(), New OptionsDal(_connectionString))
    End Function

    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsDals)>
    Private Function _LoadUserDal() As UserDal
        Return If(String.IsNullOrWhiteSpace(_connectionString), New UserDal(), New UserDal(_connectionString))
    End Function

    ''' <summary>
    ''' Sets OriginalFileBytes to the file size in bytes for each image whose path exists. The
    ''' caller's list keeps the same instance, elements and order.
    ''' </summary>
    <ExcludeFromCodeCoverage(ExcludeFromCodeCoverageReasons.OnlyLoadsFromFileSystem)>
    Private Sub _SetFileBytes(ByVal documentImages As List(Of Common.POCO.DocumentImage))
        'Iterate the list of documents and their accompanying images and assign the file bytes based on their relative path
        Dim images As New List(Of Common.POCO.DocumentImage)
        ' Copying to a second list first lets the loop refill documentImages without changing the
        ' collection being enumerated.
        images.AddRange(documentImages)
        documentImages.Clear()

        For Each image As Common.POCO.DocumentImage In images
            ' An image whose file is missing keeps its existing OriginalFileBytes value but is
            ' still added back.
            If File.Exists(image.ImagePath) Then
                Dim fileInfo As New FileInfo(image.ImagePath)
                image.OriginalFileBytes = fileInfo.Length
            End If
            documentImages.Add(image)
        Next
    End Sub

#End Region

#End Region

End Class
